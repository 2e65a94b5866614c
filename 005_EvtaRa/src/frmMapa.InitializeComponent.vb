Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Partial Public Class frmMapa
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMapa))
		Me.Escala2 = New AxMOLTScaleBar.AxsbScaleBar
		Me.Escala = New AxMOLTScaleBar.AxsbScaleBar
		Me.PanelMove = New System.Windows.Forms.Panel
		Me.LabelEscala2 = New System.Windows.Forms.Label
		Me.PanelEscala = New System.Windows.Forms.Panel
		Me.LabelEscala = New System.Windows.Forms.Label
		Me.Legenda1 = New Legenda
		Me.Legenda2 = New Legenda
		Me.Map1 = New AxMapObjectsLT2.AxMap
		Me.dlgSalvarImagem = New System.Windows.Forms.SaveFileDialog
		Me.PrintSetup = New System.Windows.Forms.PageSetupDialog
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.btESC = New System.Windows.Forms.Button
		Me.LabelLegenda = New System.Windows.Forms.Label
		Me.MenuBar1 = New TD.SandBar.MenuBar
		Me.mnFile = New TD.SandBar.MenuBarItem
		Me.mnNewMap = New TD.SandBar.MenuButtonItem
		Me.mnOpenMap = New TD.SandBar.MenuButtonItem
		Me.mnSaveMap = New TD.SandBar.MenuButtonItem
		Me.mnCopy = New TD.SandBar.MenuButtonItem
		Me.mnExport = New TD.SandBar.MenuButtonItem
		Me.mnPrintSetup = New TD.SandBar.MenuButtonItem
		Me.mnPrintPreview = New TD.SandBar.MenuButtonItem
		Me.mnPrintMap = New TD.SandBar.MenuButtonItem
		Me.mnPrintVetorial = New TD.SandBar.MenuButtonItem
		Me.mnExit = New TD.SandBar.MenuButtonItem
		Me.mnConection = New TD.SandBar.MenuBarItem
		Me.mnNewConection = New TD.SandBar.MenuButtonItem
		Me.mnAddLayer = New TD.SandBar.MenuButtonItem
		Me.mnAddImage = New TD.SandBar.MenuButtonItem
		Me.mnAddLabel = New TD.SandBar.MenuButtonItem
		Me.mnRemoveLayer = New TD.SandBar.MenuButtonItem
		Me.mnAddQuery = New TD.SandBar.MenuButtonItem
		Me.mnView = New TD.SandBar.MenuBarItem
		Me.mnUndo = New TD.SandBar.MenuButtonItem
		Me.mnInformation = New TD.SandBar.MenuButtonItem
		Me.mnPointer = New TD.SandBar.MenuButtonItem
		Me.mnZoomIn = New TD.SandBar.MenuButtonItem
		Me.mnZoomOut = New TD.SandBar.MenuButtonItem
		Me.mnMoveMap = New TD.SandBar.MenuButtonItem
		Me.mnFullExtent = New TD.SandBar.MenuButtonItem
		Me.mnZoomByClick = New TD.SandBar.MenuButtonItem
		Me.mnLegend = New TD.SandBar.MenuButtonItem
		Me.mnScale = New TD.SandBar.MenuButtonItem
		Me.mnToolbars = New TD.SandBar.MenuButtonItem
		Me.MenuItem23 = New TD.SandBar.MenuButtonItem
		Me.MenuItem24 = New TD.SandBar.MenuButtonItem
		Me.MenuItem25 = New TD.SandBar.MenuButtonItem
		Me.MenuItem26 = New TD.SandBar.MenuButtonItem
		Me.MenuItem28 = New TD.SandBar.MenuButtonItem
		Me.MenuItem29 = New TD.SandBar.MenuButtonItem
		Me.MenuItem31 = New TD.SandBar.MenuButtonItem
		Me.mnInsert = New TD.SandBar.MenuBarItem
		Me.mnMeasure = New TD.SandBar.MenuButtonItem
		Me.mnRadius = New TD.SandBar.MenuButtonItem
		Me.mnResetMeasure = New TD.SandBar.MenuButtonItem
		Me.mnResetRadius = New TD.SandBar.MenuButtonItem
		Me.mnText = New TD.SandBar.MenuButtonItem
		Me.mnCircle = New TD.SandBar.MenuButtonItem
		Me.mnRect = New TD.SandBar.MenuButtonItem
		Me.mnLine = New TD.SandBar.MenuButtonItem
		Me.mnPoint = New TD.SandBar.MenuButtonItem
		Me.mnClearText = New TD.SandBar.MenuButtonItem
		Me.mnClearCircle = New TD.SandBar.MenuButtonItem
		Me.mnClearRect = New TD.SandBar.MenuButtonItem
		Me.mnClearLine = New TD.SandBar.MenuButtonItem
		Me.mnClearPoint = New TD.SandBar.MenuButtonItem
		Me.mnClearAll = New TD.SandBar.MenuButtonItem
		Me.mnWindow = New TD.SandBar.MenuBarItem
		Me.mnCascade = New TD.SandBar.MenuButtonItem
		Me.mnHorizont = New TD.SandBar.MenuButtonItem
		Me.mnVert = New TD.SandBar.MenuButtonItem
		Me.mnClose = New TD.SandBar.MenuButtonItem
		Me.mnWindowName = New TD.SandBar.MenuButtonItem
		Me.mnHelp = New TD.SandBar.MenuBarItem
		Me.mnAbout = New TD.SandBar.MenuButtonItem
		Me.mnHelpTopics = New TD.SandBar.MenuButtonItem
		Me.MenuButtonItem1 = New TD.SandBar.MenuButtonItem
		Me.MapContext = New TD.SandBar.ContextMenuBarItem
		Me.mnUndoViewC = New TD.SandBar.MenuButtonItem
		Me.mnInfoC = New TD.SandBar.MenuButtonItem
		Me.mnZoomInC = New TD.SandBar.MenuButtonItem
		Me.mnZoomOutC = New TD.SandBar.MenuButtonItem
		Me.mnMoveMapC = New TD.SandBar.MenuButtonItem
		Me.mnFullExtentC = New TD.SandBar.MenuButtonItem
		Me.mnZoomClickC = New TD.SandBar.MenuButtonItem
		Me.mnLegendC = New TD.SandBar.MenuButtonItem
		Me.mnScaleC = New TD.SandBar.MenuButtonItem
		Me.mnProperties = New TD.SandBar.MenuButtonItem
		Me.mnAddLayerC = New TD.SandBar.MenuButtonItem
		Me.mnRemoveLayerC = New TD.SandBar.MenuButtonItem
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.LabelMoveLegend = New System.Windows.Forms.Label
		Me.SandBarManager1 = New TD.SandBar.SandBarManager
		Me.bottomSandBarDock = New TD.SandBar.ToolBarContainer
		Me.leftSandBarDock = New TD.SandBar.ToolBarContainer
		Me.rightSandBarDock = New TD.SandBar.ToolBarContainer
		Me.topSandBarDock = New TD.SandBar.ToolBarContainer
		Me.MenuBar2 = New TD.SandBar.MenuBar
		Me.ContextMenuBar = New TD.SandBar.ContextMenuBarItem
		Me.mnUndoViewCC = New TD.SandBar.MenuButtonItem
		Me.mnInformationCC = New TD.SandBar.MenuButtonItem
		Me.mnZoomInCC = New TD.SandBar.MenuButtonItem
		Me.mnZoomOutCC = New TD.SandBar.MenuButtonItem
		Me.mnMoveMapCC = New TD.SandBar.MenuButtonItem
		Me.mnFullExtentCC = New TD.SandBar.MenuButtonItem
		Me.mnZoomClickCC = New TD.SandBar.MenuButtonItem
		Me.mnLegendCC = New TD.SandBar.MenuButtonItem
		Me.mnScaleCC = New TD.SandBar.MenuButtonItem
		Me.mnPropertiesCC = New TD.SandBar.MenuButtonItem
		Me.mnAddLayerCC = New TD.SandBar.MenuButtonItem
		Me.mnAddImageCC = New TD.SandBar.MenuButtonItem
		Me.mnRemoveLayerCC = New TD.SandBar.MenuButtonItem
		Me.MenuButtonItem2 = New TD.SandBar.MenuButtonItem
		Me.Tempo = New System.Windows.Forms.Timer(Me.components)
		Me.PreviewPrint = New System.Windows.Forms.PrintPreviewDialog
		Me.Tempo2 = New System.Windows.Forms.Timer(Me.components)
		Me.lbEdit = New System.Windows.Forms.Label
		Me.txtTexto = New System.Windows.Forms.TextBox
		Me.lbDel = New System.Windows.Forms.Label
		CType(Me.Escala2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Escala, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelMove.SuspendLayout()
		Me.PanelEscala.SuspendLayout()
		CType(Me.Map1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.topSandBarDock.SuspendLayout()
		Me.SuspendLayout()
		'
		'Escala2
		'
		Me.Escala2.ContainingControl = Me
		Me.Escala2.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Escala2.Enabled = True
		Me.Escala2.Location = New System.Drawing.Point(0, 10)
		Me.Escala2.Name = "Escala2"
		Me.Escala2.OcxState = CType(resources.GetObject("Escala2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Escala2.Size = New System.Drawing.Size(232, 30)
		Me.Escala2.TabIndex = 1
		'
		'Escala
		'
		Me.Escala.ContainingControl = Me
		Me.Escala.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Escala.Enabled = True
		Me.Escala.Location = New System.Drawing.Point(0, 10)
		Me.Escala.Name = "Escala"
		Me.Escala.OcxState = CType(resources.GetObject("Escala.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Escala.Size = New System.Drawing.Size(232, 30)
		Me.Escala.TabIndex = 2
		'
		'PanelMove
		'
		Me.PanelMove.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.PanelMove.BackColor = System.Drawing.Color.White
		Me.PanelMove.Controls.Add(Me.LabelEscala2)
		Me.PanelMove.Controls.Add(Me.Escala2)
		Me.PanelMove.Location = New System.Drawing.Point(423, 298)
		Me.PanelMove.Name = "PanelMove"
		Me.PanelMove.Size = New System.Drawing.Size(232, 40)
		Me.PanelMove.TabIndex = 3
		Me.PanelMove.Visible = False
		'
		'LabelEscala2
		'
		Me.LabelEscala2.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelEscala2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelEscala2.ForeColor = System.Drawing.Color.Black
		Me.LabelEscala2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.LabelEscala2.Location = New System.Drawing.Point(0, 0)
		Me.LabelEscala2.Name = "LabelEscala2"
		Me.LabelEscala2.Size = New System.Drawing.Size(88, 10)
		Me.LabelEscala2.TabIndex = 4
		Me.LabelEscala2.Text = "Km (Kilometers)"
		Me.LabelEscala2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PanelEscala
		'
		Me.PanelEscala.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PanelEscala.BackColor = System.Drawing.Color.White
		Me.PanelEscala.Controls.Add(Me.LabelEscala)
		Me.PanelEscala.Controls.Add(Me.Escala)
		Me.PanelEscala.Location = New System.Drawing.Point(418, 312)
		Me.PanelEscala.Name = "PanelEscala"
		Me.PanelEscala.Size = New System.Drawing.Size(232, 40)
		Me.PanelEscala.TabIndex = 4
		Me.PanelEscala.Visible = False
		'
		'LabelEscala
		'
		Me.LabelEscala.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelEscala.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelEscala.ForeColor = System.Drawing.Color.Black
		Me.LabelEscala.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.LabelEscala.Location = New System.Drawing.Point(0, 0)
		Me.LabelEscala.Name = "LabelEscala"
		Me.LabelEscala.Size = New System.Drawing.Size(88, 10)
		Me.LabelEscala.TabIndex = 4
		Me.LabelEscala.Text = "Km (Kilometers)"
		Me.LabelEscala.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Legenda1
		'
		Me.Legenda1.AutoScroll = True
		Me.Legenda1.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.Legenda1.Cursor = System.Windows.Forms.Cursors.SizeWE
		Me.Legenda1.Location = New System.Drawing.Point(2, 2)
		Me.Legenda1.Name = "Legenda1"
		Me.Legenda1.Size = New System.Drawing.Size(168, 75)
		Me.Legenda1.TabIndex = 5
		'
		'Legenda2
		'
		Me.Legenda2.AutoScroll = True
		Me.Legenda2.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.Legenda2.Location = New System.Drawing.Point(448, 64)
		Me.Legenda2.Name = "Legenda2"
		Me.Legenda2.Size = New System.Drawing.Size(168, 75)
		Me.Legenda2.TabIndex = 0
		Me.Legenda2.Visible = False
		'
		'Map1
		'
		Me.Map1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Map1.Location = New System.Drawing.Point(0, 0)
		Me.Map1.Name = "Map1"
		Me.Map1.OcxState = CType(resources.GetObject("Map1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Map1.Size = New System.Drawing.Size(678, 370)
		Me.Map1.TabIndex = 7
		'
		'dlgSalvarImagem
		'
		Me.dlgSalvarImagem.DefaultExt = "bmp"
		Me.dlgSalvarImagem.FileName = "Privilia"
		Me.dlgSalvarImagem.Title = "Export Map"
		'
		'PrintSetup
		'
		Me.PrintSetup.Document = Me.PrintDocument1
		'
		'PrintDialog1
		'
		Me.PrintDialog1.Document = Me.PrintDocument1
		'
		'btESC
		'
		Me.btESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btESC.Location = New System.Drawing.Point(3000, 3000)
		Me.btESC.Name = "btESC"
		Me.btESC.Size = New System.Drawing.Size(72, 16)
		Me.btESC.TabIndex = 8
		Me.btESC.Text = "Button1"
		'
		'LabelLegenda
		'
		Me.LabelLegenda.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.LabelLegenda.Cursor = System.Windows.Forms.Cursors.SizeAll
		Me.LabelLegenda.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.LabelLegenda.Location = New System.Drawing.Point(2, 2)
		Me.LabelLegenda.Name = "LabelLegenda"
		Me.LabelLegenda.Size = New System.Drawing.Size(142, 19)
		Me.LabelLegenda.TabIndex = 9
		Me.LabelLegenda.Text = "Legend"
		Me.LabelLegenda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'MenuBar1
		'
		Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnFile, Me.mnConection, Me.mnView, Me.mnInsert, Me.mnWindow, Me.mnHelp, Me.MapContext})
		Me.MenuBar1.Closable = True
		Me.MenuBar1.Guid = New System.Guid("af3b8800-b25e-4ed5-a104-ac5d0eab9d6f")
		Me.MenuBar1.ImageList = Me.ImageList1
		Me.MenuBar1.Location = New System.Drawing.Point(0, 24)
		Me.MenuBar1.Name = "MenuBar1"
		Me.MenuBar1.Size = New System.Drawing.Size(678, 24)
		Me.MenuBar1.TabIndex = 0
		Me.MenuBar1.Visible = False
		'
		'mnFile
		'
		Me.mnFile.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnNewMap, Me.mnOpenMap, Me.mnSaveMap, Me.mnCopy, Me.mnExport, Me.mnPrintSetup, Me.mnPrintPreview, Me.mnPrintMap, Me.mnPrintVetorial, Me.mnExit})
		Me.mnFile.Text = "&File"
		'
		'mnNewMap
		'
		Me.mnNewMap.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
		Me.mnNewMap.Text = "&New Map"
		'
		'mnOpenMap
		'
		Me.mnOpenMap.Text = "&Open Map"
		'
		'mnSaveMap
		'
		Me.mnSaveMap.Text = "&Save Map"
		'
		'mnCopy
		'
		Me.mnCopy.BeginGroup = True
		Me.mnCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.mnCopy.Text = "Copy to Clipboard"
		'
		'mnExport
		'
		Me.mnExport.Shortcut = System.Windows.Forms.Shortcut.CtrlE
		Me.mnExport.Text = "Export Map"
		'
		'mnPrintSetup
		'
		Me.mnPrintSetup.BeginGroup = True
		Me.mnPrintSetup.Text = "Print Setup"
		'
		'mnPrintPreview
		'
		Me.mnPrintPreview.Text = "Print Preview"
		'
		'mnPrintMap
		'
		Me.mnPrintMap.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnPrintMap.Text = "Print Map"
		'
		'mnPrintVetorial
		'
		Me.mnPrintVetorial.BeginGroup = True
		Me.mnPrintVetorial.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
		Me.mnPrintVetorial.Text = "Print Vetorial"
		'
		'mnExit
		'
		Me.mnExit.BeginGroup = True
		Me.mnExit.Text = "E&xit "
		'
		'mnConection
		'
		Me.mnConection.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnNewConection, Me.mnAddLayer, Me.mnAddImage, Me.mnAddLabel, Me.mnRemoveLayer, Me.mnAddQuery})
		Me.mnConection.Text = "Connection"
		'
		'mnNewConection
		'
		Me.mnNewConection.Text = "New Connection "
		'
		'mnAddLayer
		'
		Me.mnAddLayer.BeginGroup = True
		Me.mnAddLayer.Shortcut = System.Windows.Forms.Shortcut.Ins
		Me.mnAddLayer.Text = "Add Layer"
		'
		'mnAddImage
		'
		Me.mnAddImage.Text = "Add Image"
		'
		'mnAddLabel
		'
		Me.mnAddLabel.Text = "Add Label"
		'
		'mnRemoveLayer
		'
		Me.mnRemoveLayer.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.mnRemoveLayer.Text = "Remove Layer"
		'
		'mnAddQuery
		'
		Me.mnAddQuery.Text = "Add Query"
		'
		'mnView
		'
		Me.mnView.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnUndo, Me.mnInformation, Me.mnPointer, Me.mnZoomIn, Me.mnZoomOut, Me.mnMoveMap, Me.mnFullExtent, Me.mnZoomByClick, Me.mnLegend, Me.mnScale, Me.mnToolbars})
		Me.mnView.Text = "&View"
		'
		'mnUndo
		'
		Me.mnUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
		Me.mnUndo.Text = "Undo View"
		'
		'mnInformation
		'
		Me.mnInformation.BeginGroup = True
		Me.mnInformation.Text = "Information"
		'
		'mnPointer
		'
		Me.mnPointer.BeginGroup = True
		Me.mnPointer.Text = "Pointer"
		'
		'mnZoomIn
		'
		Me.mnZoomIn.BeginGroup = True
		Me.mnZoomIn.Text = "Zoom In"
		'
		'mnZoomOut
		'
		Me.mnZoomOut.Text = "Zoom Out"
		'
		'mnMoveMap
		'
		Me.mnMoveMap.BeginGroup = True
		Me.mnMoveMap.Text = "Move Map"
		'
		'mnFullExtent
		'
		Me.mnFullExtent.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		Me.mnFullExtent.Text = "Full Extent"
		'
		'mnZoomByClick
		'
		Me.mnZoomByClick.Text = "Zoom by Click"
		'
		'mnLegend
		'
		Me.mnLegend.BeginGroup = True
		Me.mnLegend.Checked = True
		Me.mnLegend.Shortcut = System.Windows.Forms.Shortcut.CtrlL
		Me.mnLegend.Text = "Legend"
		'
		'mnScale
		'
		Me.mnScale.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.mnScale.Text = "Scale"
		'
		'mnToolbars
		'
		Me.mnToolbars.BeginGroup = True
		Me.mnToolbars.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem28, Me.MenuItem29, Me.MenuItem31})
		Me.mnToolbars.Text = "ToolBars"
		'
		'MenuItem23
		'
		Me.MenuItem23.Checked = True
		Me.MenuItem23.Text = "Maps"
		'
		'MenuItem24
		'
		Me.MenuItem24.Checked = True
		Me.MenuItem24.Text = "View"
		'
		'MenuItem25
		'
		Me.MenuItem25.Checked = True
		Me.MenuItem25.Text = "Anotation"
		'
		'MenuItem26
		'
		Me.MenuItem26.Checked = True
		Me.MenuItem26.Text = "Print"
		'
		'MenuItem28
		'
		Me.MenuItem28.BeginGroup = True
		Me.MenuItem28.Checked = True
		Me.MenuItem28.Text = "Toolbar"
		'
		'MenuItem29
		'
		Me.MenuItem29.Checked = True
		Me.MenuItem29.Text = "Status Bar"
		'
		'MenuItem31
		'
		Me.MenuItem31.BeginGroup = True
		Me.MenuItem31.Text = "Custom..."
		'
		'mnInsert
		'
		Me.mnInsert.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnMeasure, Me.mnRadius, Me.mnResetMeasure, Me.mnResetRadius, Me.mnText, Me.mnCircle, Me.mnRect, Me.mnLine, Me.mnPoint, Me.mnClearText, Me.mnClearCircle, Me.mnClearRect, Me.mnClearLine, Me.mnClearPoint, Me.mnClearAll})
		Me.mnInsert.Text = "&Insert"
		'
		'mnMeasure
		'
		Me.mnMeasure.Text = "Measure"
		'
		'mnRadius
		'
		Me.mnRadius.Text = "Radius"
		'
		'mnResetMeasure
		'
		Me.mnResetMeasure.BeginGroup = True
		Me.mnResetMeasure.Text = "Reset Measure"
		'
		'mnResetRadius
		'
		Me.mnResetRadius.Text = "Reset Radius"
		'
		'mnText
		'
		Me.mnText.BeginGroup = True
		Me.mnText.Text = "Text"
		'
		'mnCircle
		'
		Me.mnCircle.Text = "Circle"
		'
		'mnRect
		'
		Me.mnRect.Text = "Rectangle"
		'
		'mnLine
		'
		Me.mnLine.Text = "Line"
		'
		'mnPoint
		'
		Me.mnPoint.Text = "Point"
		'
		'mnClearText
		'
		Me.mnClearText.BeginGroup = True
		Me.mnClearText.Text = "Clear Text"
		'
		'mnClearCircle
		'
		Me.mnClearCircle.Text = "Clear Circle"
		'
		'mnClearRect
		'
		Me.mnClearRect.Text = "Clear Rectangle"
		'
		'mnClearLine
		'
		Me.mnClearLine.Text = "Clear Line"
		'
		'mnClearPoint
		'
		Me.mnClearPoint.Text = "Clear Point"
		'
		'mnClearAll
		'
		Me.mnClearAll.BeginGroup = True
		Me.mnClearAll.Text = "Clear All"
		'
		'mnWindow
		'
		Me.mnWindow.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnCascade, Me.mnHorizont, Me.mnVert, Me.mnClose, Me.mnWindowName})
		Me.mnWindow.Text = "&Window"
		'
		'mnCascade
		'
		Me.mnCascade.Text = "Cascade"
		'
		'mnHorizont
		'
		Me.mnHorizont.Text = "Tile Horizontally"
		'
		'mnVert
		'
		Me.mnVert.Text = "Tile Vertically"
		'
		'mnClose
		'
		Me.mnClose.BeginGroup = True
		Me.mnClose.Text = "Close "
		'
		'mnWindowName
		'
		Me.mnWindowName.BeginGroup = True
		Me.mnWindowName.Text = "Window Name"
		'
		'mnHelp
		'
		Me.mnHelp.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnAbout, Me.mnHelpTopics})
		Me.mnHelp.Text = "&Help"
		'
		'mnAbout
		'
		Me.mnAbout.Text = "About Privilia Brazil"
		'
		'mnHelpTopics
		'
		Me.mnHelpTopics.BeginGroup = True
		Me.mnHelpTopics.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.MenuButtonItem1})
		Me.mnHelpTopics.Text = "Help Topics"
		'
		'MenuButtonItem1
		'
		Me.MenuButtonItem1.Text = "MenuButtonItem1"
		'
		'MapContext
		'
		Me.MapContext.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnUndoViewC, Me.mnInfoC, Me.mnZoomInC, Me.mnZoomOutC, Me.mnMoveMapC, Me.mnFullExtentC, Me.mnZoomClickC, Me.mnLegendC, Me.mnScaleC, Me.mnProperties, Me.mnAddLayerC, Me.mnRemoveLayerC})
		Me.MapContext.Text = "(MapContext)"
		'
		'mnUndoViewC
		'
		Me.mnUndoViewC.ImageIndex = 5
		Me.mnUndoViewC.Text = "Undo View"
		'
		'mnInfoC
		'
		Me.mnInfoC.BeginGroup = True
		Me.mnInfoC.ImageIndex = 8
		Me.mnInfoC.Text = "Information"
		'
		'mnZoomInC
		'
		Me.mnZoomInC.BeginGroup = True
		Me.mnZoomInC.ImageIndex = 3
		Me.mnZoomInC.Text = "Zoom In"
		'
		'mnZoomOutC
		'
		Me.mnZoomOutC.ImageIndex = 2
		Me.mnZoomOutC.Text = "Zoom Out"
		'
		'mnMoveMapC
		'
		Me.mnMoveMapC.BeginGroup = True
		Me.mnMoveMapC.ImageIndex = 6
		Me.mnMoveMapC.Text = "Move Map"
		'
		'mnFullExtentC
		'
		Me.mnFullExtentC.ImageIndex = 0
		Me.mnFullExtentC.Text = "Full Extent"
		'
		'mnZoomClickC
		'
		Me.mnZoomClickC.ImageIndex = 1
		Me.mnZoomClickC.Text = "Zoom by Click"
		'
		'mnLegendC
		'
		Me.mnLegendC.BeginGroup = True
		Me.mnLegendC.Checked = True
		Me.mnLegendC.ImageIndex = 7
		Me.mnLegendC.Text = "Legend"
		'
		'mnScaleC
		'
		Me.mnScaleC.ImageIndex = 4
		Me.mnScaleC.Text = "Scale"
		'
		'mnProperties
		'
		Me.mnProperties.BeginGroup = True
		Me.mnProperties.Text = "Properties"
		'
		'mnAddLayerC
		'
		Me.mnAddLayerC.BeginGroup = True
		Me.mnAddLayerC.Shortcut = System.Windows.Forms.Shortcut.Ins
		Me.mnAddLayerC.Text = "Add Layer"
		'
		'mnRemoveLayerC
		'
		Me.mnRemoveLayerC.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.mnRemoveLayerC.Text = "Remove Layer"
		'
		'ImageList1
		'
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'LabelMoveLegend
		'
		Me.LabelMoveLegend.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.LabelMoveLegend.Cursor = System.Windows.Forms.Cursors.SizeAll
		Me.LabelMoveLegend.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.LabelMoveLegend.Location = New System.Drawing.Point(448, 64)
		Me.LabelMoveLegend.Name = "LabelMoveLegend"
		Me.LabelMoveLegend.Size = New System.Drawing.Size(142, 19)
		Me.LabelMoveLegend.TabIndex = 15
		Me.LabelMoveLegend.Text = "Legend"
		Me.LabelMoveLegend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.LabelMoveLegend.Visible = False
		'
		'SandBarManager1
		'
		Me.SandBarManager1.Renderer = New TD.SandBar.Office2002Renderer
		Me.SandBarManager1.OwnerForm = Me
		'
		'bottomSandBarDock
		'
		Me.bottomSandBarDock.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.bottomSandBarDock.Location = New System.Drawing.Point(0, 370)
		Me.bottomSandBarDock.Manager = Me.SandBarManager1
		Me.bottomSandBarDock.Name = "bottomSandBarDock"
		Me.bottomSandBarDock.Size = New System.Drawing.Size(678, 0)
		Me.bottomSandBarDock.TabIndex = 18
		'
		'leftSandBarDock
		'
		Me.leftSandBarDock.Dock = System.Windows.Forms.DockStyle.Left
		Me.leftSandBarDock.Location = New System.Drawing.Point(0, 24)
		Me.leftSandBarDock.Manager = Me.SandBarManager1
		Me.leftSandBarDock.Name = "leftSandBarDock"
		Me.leftSandBarDock.Size = New System.Drawing.Size(0, 346)
		Me.leftSandBarDock.TabIndex = 16
		'
		'rightSandBarDock
		'
		Me.rightSandBarDock.Dock = System.Windows.Forms.DockStyle.Right
		Me.rightSandBarDock.Location = New System.Drawing.Point(678, 24)
		Me.rightSandBarDock.Manager = Me.SandBarManager1
		Me.rightSandBarDock.Name = "rightSandBarDock"
		Me.rightSandBarDock.Size = New System.Drawing.Size(0, 346)
		Me.rightSandBarDock.TabIndex = 17
		'
		'topSandBarDock
		'
		Me.topSandBarDock.Controls.Add(Me.MenuBar2)
		Me.topSandBarDock.Dock = System.Windows.Forms.DockStyle.Top
		Me.topSandBarDock.Location = New System.Drawing.Point(0, 0)
		Me.topSandBarDock.Manager = Me.SandBarManager1
		Me.topSandBarDock.Name = "topSandBarDock"
		Me.topSandBarDock.Size = New System.Drawing.Size(678, 24)
		Me.topSandBarDock.TabIndex = 19
		'
		'MenuBar2
		'
		Me.MenuBar2.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.ContextMenuBar})
		Me.MenuBar2.FlipLastItem = True
		Me.MenuBar2.Guid = New System.Guid("efced85e-00a5-42b6-9791-ff739cdb17bd")
		Me.MenuBar2.ImageList = Me.ImageList1
		Me.MenuBar2.Location = New System.Drawing.Point(2, 0)
		Me.MenuBar2.Name = "MenuBar2"
		Me.MenuBar2.Size = New System.Drawing.Size(676, 24)
		Me.MenuBar2.TabIndex = 0
		Me.MenuBar2.Visible = False
		'
		'ContextMenuBar
		'
		Me.ContextMenuBar.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnUndoViewCC, Me.mnInformationCC, Me.mnZoomInCC, Me.mnZoomOutCC, Me.mnMoveMapCC, Me.mnFullExtentCC, Me.mnZoomClickCC, Me.mnLegendCC, Me.mnScaleCC, Me.mnPropertiesCC, Me.mnAddLayerCC, Me.mnAddImageCC, Me.mnRemoveLayerCC})
		Me.ContextMenuBar.Text = "(Map Context)"
		'
		'mnUndoViewCC
		'
		Me.mnUndoViewCC.Enabled = False
		Me.mnUndoViewCC.ImageIndex = 17
		Me.mnUndoViewCC.Text = "Undo View"
		'
		'mnInformationCC
		'
		Me.mnInformationCC.BeginGroup = True
		Me.mnInformationCC.Enabled = False
		Me.mnInformationCC.ImageIndex = 8
		Me.mnInformationCC.Text = "Information"
		'
		'mnZoomInCC
		'
		Me.mnZoomInCC.BeginGroup = True
		Me.mnZoomInCC.Enabled = False
		Me.mnZoomInCC.ImageIndex = 3
		Me.mnZoomInCC.Text = "Zoom In"
		'
		'mnZoomOutCC
		'
		Me.mnZoomOutCC.Enabled = False
		Me.mnZoomOutCC.ImageIndex = 2
		Me.mnZoomOutCC.Text = "Zoom Out"
		'
		'mnMoveMapCC
		'
		Me.mnMoveMapCC.BeginGroup = True
		Me.mnMoveMapCC.Enabled = False
		Me.mnMoveMapCC.ImageIndex = 6
		Me.mnMoveMapCC.Text = "Move Map"
		'
		'mnFullExtentCC
		'
		Me.mnFullExtentCC.Enabled = False
		Me.mnFullExtentCC.ImageIndex = 0
		Me.mnFullExtentCC.Text = "Full Extent"
		'
		'mnZoomClickCC
		'
		Me.mnZoomClickCC.Enabled = False
		Me.mnZoomClickCC.ImageIndex = 1
		Me.mnZoomClickCC.Text = "Zoom by Click"
		'
		'mnLegendCC
		'
		Me.mnLegendCC.BeginGroup = True
		Me.mnLegendCC.Checked = True
		Me.mnLegendCC.ImageIndex = 7
		Me.mnLegendCC.Text = "Legend"
		'
		'mnScaleCC
		'
		Me.mnScaleCC.Enabled = False
		Me.mnScaleCC.ImageIndex = 4
		Me.mnScaleCC.Text = "Scale"
		'
		'mnPropertiesCC
		'
		Me.mnPropertiesCC.BeginGroup = True
		Me.mnPropertiesCC.ImageIndex = 15
		Me.mnPropertiesCC.Text = "Properties"
		'
		'mnAddLayerCC
		'
		Me.mnAddLayerCC.BeginGroup = True
		Me.mnAddLayerCC.Enabled = False
		Me.mnAddLayerCC.ImageIndex = 11
		Me.mnAddLayerCC.Shortcut = System.Windows.Forms.Shortcut.Ins
		Me.mnAddLayerCC.Text = "Add Map"
		'
		'mnAddImageCC
		'
		Me.mnAddImageCC.ImageIndex = 9
		Me.mnAddImageCC.Text = "Add Image"
		'
		'mnRemoveLayerCC
		'
		Me.mnRemoveLayerCC.ImageIndex = 16
		Me.mnRemoveLayerCC.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.mnRemoveLayerCC.Text = "Remove Theme"
		Me.mnRemoveLayerCC.Visible = False
		'
		'MenuButtonItem2
		'
		Me.MenuButtonItem2.ImageIndex = 5
		Me.MenuButtonItem2.Text = "Undo View"
		'
		'PreviewPrint
		'
		Me.PreviewPrint.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PreviewPrint.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PreviewPrint.ClientSize = New System.Drawing.Size(400, 300)
		Me.PreviewPrint.Document = Me.PrintDocument1
		Me.PreviewPrint.Enabled = True
		Me.PreviewPrint.Icon = CType(resources.GetObject("PreviewPrint.Icon"), System.Drawing.Icon)
		Me.PreviewPrint.Location = New System.Drawing.Point(212, 6467)
		Me.PreviewPrint.MinimumSize = New System.Drawing.Size(375, 250)
		Me.PreviewPrint.Name = "PreviewPrint"
		Me.PreviewPrint.TransparencyKey = System.Drawing.Color.Empty
		Me.PreviewPrint.Visible = False
		'
		'lbEdit
		'
		Me.lbEdit.AutoSize = True
		Me.lbEdit.BackColor = System.Drawing.SystemColors.ControlLight
		Me.lbEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lbEdit.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.lbEdit.Location = New System.Drawing.Point(88, 152)
		Me.lbEdit.Name = "lbEdit"
		Me.lbEdit.Size = New System.Drawing.Size(26, 19)
		Me.lbEdit.TabIndex = 23
		Me.lbEdit.Text = "Edit"
		Me.lbEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbEdit.Visible = False
		'
		'txtTexto
		'
		Me.txtTexto.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtTexto.Location = New System.Drawing.Point(118, 155)
		Me.txtTexto.Name = "txtTexto"
		Me.txtTexto.Size = New System.Drawing.Size(128, 13)
		Me.txtTexto.TabIndex = 22
		Me.txtTexto.Text = ""
		Me.txtTexto.Visible = False
		'
		'lbDel
		'
		Me.lbDel.AutoSize = True
		Me.lbDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbDel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbDel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lbDel.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.lbDel.Location = New System.Drawing.Point(64, 152)
		Me.lbDel.Name = "lbDel"
		Me.lbDel.Size = New System.Drawing.Size(23, 19)
		Me.lbDel.TabIndex = 21
		Me.lbDel.Text = "Del"
		Me.lbDel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbDel.Visible = False
		'
		'frmMapa
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btESC
		Me.ClientSize = New System.Drawing.Size(678, 370)
		Me.Controls.Add(Me.lbEdit)
		Me.Controls.Add(Me.txtTexto)
		Me.Controls.Add(Me.lbDel)
		Me.Controls.Add(Me.PanelEscala)
		Me.Controls.Add(Me.LabelMoveLegend)
		Me.Controls.Add(Me.LabelLegenda)
		Me.Controls.Add(Me.Legenda2)
		Me.Controls.Add(Me.btESC)
		Me.Controls.Add(Me.Legenda1)
		Me.Controls.Add(Me.PanelMove)
		Me.Controls.Add(Me.MenuBar1)
		Me.Controls.Add(Me.leftSandBarDock)
		Me.Controls.Add(Me.rightSandBarDock)
		Me.Controls.Add(Me.bottomSandBarDock)
		Me.Controls.Add(Me.topSandBarDock)
		Me.Controls.Add(Me.Map1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmMapa"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Map"
		Me.TransparencyKey = System.Drawing.Color.Transparent
		CType(Me.Escala2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Escala, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelMove.ResumeLayout(False)
		Me.PanelEscala.ResumeLayout(False)
		CType(Me.Map1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.topSandBarDock.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
