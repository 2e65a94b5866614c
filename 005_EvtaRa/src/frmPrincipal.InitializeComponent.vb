#Region " Imports "
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.ComponentModel
#End Region

Partial Public Class frmPrincipal
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrincipal))
		Me.StatusBar1 = New System.Windows.Forms.StatusBar()
		Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
		Me.sbpMapa = New System.Windows.Forms.StatusBarPanel()
		Me.sbpTema = New System.Windows.Forms.StatusBarPanel()
		Me.SandBarManager1 = New TD.SandBar.SandBarManager(Me.components)
		Me.bottomSandBarDock = New TD.SandBar.ToolBarContainer()
		Me.toolbarCampo = New TD.SandBar.ToolBar()
		Me.cbCampoItem = New TD.SandBar.ComboBoxItem()
		Me.cbTamanho = New TD.SandBar.ComboBoxItem()
		Me.tbReserva = New TD.SandBar.ToolBar()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.btThemeAnn = New TD.SandBar.ButtonItem()
		Me.mnbThemeAnn = New TD.SandBar.MenuButtonItem()
		Me.btClickAnnotation = New TD.SandBar.ButtonItem()
		Me.mnbClikAnnotation = New TD.SandBar.MenuButtonItem()
		Me.leftSandBarDock = New TD.SandBar.ToolBarContainer()
		Me.toolbarsInsert = New TD.SandBar.ToolBar()
		Me.btMeasure = New TD.SandBar.ButtonItem()
		Me.mnbMeasure = New TD.SandBar.MenuButtonItem()
		Me.btRadius = New TD.SandBar.ButtonItem()
		Me.mnbRadius = New TD.SandBar.MenuButtonItem()
		Me.btText = New TD.SandBar.ButtonItem()
		Me.mnbText = New TD.SandBar.MenuButtonItem()
		Me.btCircle = New TD.SandBar.ButtonItem()
		Me.mnbCircle = New TD.SandBar.MenuButtonItem()
		Me.btRect = New TD.SandBar.ButtonItem()
		Me.mnbRect = New TD.SandBar.MenuButtonItem()
		Me.btLine = New TD.SandBar.ButtonItem()
		Me.mnbLine = New TD.SandBar.MenuButtonItem()
		Me.btPoint = New TD.SandBar.ButtonItem()
		Me.mnbPoint = New TD.SandBar.MenuButtonItem()
		Me.btClear = New TD.SandBar.DropDownMenuItem()
		Me.mnbtResetMeasure = New TD.SandBar.MenuButtonItem()
		Me.btmnResetRadius = New TD.SandBar.MenuButtonItem()
		Me.btmnClearText = New TD.SandBar.MenuButtonItem()
		Me.mnbtClearCircle = New TD.SandBar.MenuButtonItem()
		Me.tbmnClearRect = New TD.SandBar.MenuButtonItem()
		Me.tbmnClearLine = New TD.SandBar.MenuButtonItem()
		Me.tbmnClearTextPoint = New TD.SandBar.MenuButtonItem()
		Me.tbmnClearAll = New TD.SandBar.MenuButtonItem()
		Me.ToolBarActive = New TD.SandBar.ToolBar()
		Me.btExportGoogle = New TD.SandBar.ButtonItem()
		Me.mnbExportGoogle = New TD.SandBar.MenuButtonItem()
		Me.btSee = New TD.SandBar.ButtonItem()
		Me.mnbSee = New TD.SandBar.MenuButtonItem()
		Me.btDisplay = New TD.SandBar.ButtonItem()
		Me.mnbDisplay = New TD.SandBar.MenuButtonItem()
		Me.btLabel = New TD.SandBar.ButtonItem()
		Me.mnbLabel = New TD.SandBar.MenuButtonItem()
		Me.btByScale = New TD.SandBar.ButtonItem()
		Me.mnbByScale = New TD.SandBar.MenuButtonItem()
		Me.btSetMaximum = New TD.SandBar.ButtonItem()
		Me.mnbSetMaximum = New TD.SandBar.MenuButtonItem()
		Me.btSetMinimum = New TD.SandBar.ButtonItem()
		Me.mnbSetMinimum = New TD.SandBar.MenuButtonItem()
		Me.btScaleRange = New TD.SandBar.ButtonItem()
		Me.mnbScaleRange = New TD.SandBar.MenuButtonItem()
		Me.btPropertiesLeg = New TD.SandBar.ButtonItem()
		Me.mnbPropertiesLeg = New TD.SandBar.MenuButtonItem()
		Me.btZoomActive = New TD.SandBar.ButtonItem()
		Me.mnbZoomActive = New TD.SandBar.MenuButtonItem()
		Me.btMoveTheme = New TD.SandBar.DropDownMenuItem()
		Me.mnbMoveTopB = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveUpB = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveDownB = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveBottomB = New TD.SandBar.MenuButtonItem()
		Me.rightSandBarDock = New TD.SandBar.ToolBarContainer()
		Me.toolbarPalleteColor = New TD.SandBar.ToolBar()
		Me.ilColors = New System.Windows.Forms.ImageList(Me.components)
		Me.bt0_0_0 = New TD.SandBar.ButtonItem()
		Me.bt0_0_128 = New TD.SandBar.ButtonItem()
		Me.bt0_0_255 = New TD.SandBar.ButtonItem()
		Me.bt0_128_0 = New TD.SandBar.ButtonItem()
		Me.bt0_128_128 = New TD.SandBar.ButtonItem()
		Me.bt0_255_0 = New TD.SandBar.ButtonItem()
		Me.bt0_255_255 = New TD.SandBar.ButtonItem()
		Me.bt128_0_0 = New TD.SandBar.ButtonItem()
		Me.bt128_0_128 = New TD.SandBar.ButtonItem()
		Me.bt128_128_0 = New TD.SandBar.ButtonItem()
		Me.bt128_128_128 = New TD.SandBar.ButtonItem()
		Me.bt192_192_192 = New TD.SandBar.ButtonItem()
		Me.bt255_0_0 = New TD.SandBar.ButtonItem()
		Me.bt255_0_255 = New TD.SandBar.ButtonItem()
		Me.bt255_255_0 = New TD.SandBar.ButtonItem()
		Me.bt255_255_255 = New TD.SandBar.ButtonItem()
		Me.bt255_255_128 = New TD.SandBar.ButtonItem()
		Me.bt221_238_255 = New TD.SandBar.ButtonItem()
		Me.bt128_64_0 = New TD.SandBar.ButtonItem()
		Me.btO_191_0 = New TD.SandBar.ButtonItem()
		Me.btAllColors = New TD.SandBar.ButtonItem()
		Me.btFill = New TD.SandBar.ButtonItem()
		Me.btOutline = New TD.SandBar.ButtonItem()
		Me.topSandBarDock = New TD.SandBar.ToolBarContainer()
		Me.toolbarstandart = New TD.SandBar.ToolBar()
		Me.btNewWorkspace = New TD.SandBar.ButtonItem()
		Me.mnbNewWorkspace = New TD.SandBar.MenuButtonItem()
		Me.btOpenMap = New TD.SandBar.ButtonItem()
		Me.mnbOpenWorkspace = New TD.SandBar.MenuButtonItem()
		Me.btSaveWorkspace = New TD.SandBar.ButtonItem()
		Me.mnbSaveWorkspace = New TD.SandBar.MenuButtonItem()
		Me.btSaveAs = New TD.SandBar.ButtonItem()
		Me.mnbSaveWorkspaceAs = New TD.SandBar.MenuButtonItem()
		Me.btCopy = New TD.SandBar.ButtonItem()
		Me.mnbCopy = New TD.SandBar.MenuButtonItem()
		Me.btExport = New TD.SandBar.ButtonItem()
		Me.mnbExport = New TD.SandBar.MenuButtonItem()
		Me.toolbarconection = New TD.SandBar.ToolBar()
		Me.btAddLayer = New TD.SandBar.ButtonItem()
		Me.mnbAddLayer = New TD.SandBar.MenuButtonItem()
		Me.btAddImage = New TD.SandBar.ButtonItem()
		Me.mnbAddImage = New TD.SandBar.MenuButtonItem()
		Me.btAddLabel = New TD.SandBar.ButtonItem()
		Me.mnbAddLabel = New TD.SandBar.MenuButtonItem()
		Me.btAddQuery = New TD.SandBar.ButtonItem()
		Me.mnbAddQuery = New TD.SandBar.MenuButtonItem()
		Me.btAddThematic = New TD.SandBar.ButtonItem()
		Me.mnbAddThematic = New TD.SandBar.MenuButtonItem()
		Me.btRemoveLayer = New TD.SandBar.ButtonItem()
		Me.mnbRemoveLayer = New TD.SandBar.MenuButtonItem()
		Me.toolbarsprint = New TD.SandBar.ToolBar()
		Me.btPrintSetup = New TD.SandBar.ButtonItem()
		Me.mnbPrintSetup = New TD.SandBar.MenuButtonItem()
		Me.btPrintPreview = New TD.SandBar.ButtonItem()
		Me.mnbPrintPreview = New TD.SandBar.MenuButtonItem()
		Me.btPrintMap = New TD.SandBar.ButtonItem()
		Me.mnbPrintMap = New TD.SandBar.MenuButtonItem()
		Me.btPrintVetorial = New TD.SandBar.ButtonItem()
		Me.mnbPrintVetorial = New TD.SandBar.MenuButtonItem()
		Me.toolbarHelp = New TD.SandBar.ToolBar()
		Me.btAbout = New TD.SandBar.ButtonItem()
		Me.mnbAbout = New TD.SandBar.MenuButtonItem()
		Me.btHelpTopics = New TD.SandBar.ButtonItem()
		Me.mnbHelpTopics = New TD.SandBar.MenuButtonItem()
		Me.MenuBar1 = New TD.SandBar.MenuBar()
		Me.mnbWindows = New TD.SandBar.MenuBarItem()
		Me.mnbCascade = New TD.SandBar.MenuButtonItem()
		Me.mnbTileHorizon = New TD.SandBar.MenuButtonItem()
		Me.mnbTileVertical = New TD.SandBar.MenuButtonItem()
		Me.mnbNewMapWindow = New TD.SandBar.MenuButtonItem()
		Me.mnbDataWindow = New TD.SandBar.MenuButtonItem()
		Me.mnbClose = New TD.SandBar.MenuButtonItem()
		Me.mnbWindowname = New TD.SandBar.MenuButtonItem()
		Me.mnbProperties = New TD.SandBar.MenuButtonItem()
		Me.mnbFile = New TD.SandBar.MenuBarItem()
		Me.mnbExit = New TD.SandBar.MenuButtonItem()
		Me.mnbConection = New TD.SandBar.MenuBarItem()
		Me.mnbNewConection = New TD.SandBar.MenuButtonItem()
		Me.mnbManangerConection = New TD.SandBar.MenuButtonItem()
		Me.mnbInsert2 = New TD.SandBar.MenuBarItem()
		Me.mnbActive = New TD.SandBar.MenuBarItem()
		Me.mnbMoveTheme = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveTop = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveUp = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveDown = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveBottom = New TD.SandBar.MenuButtonItem()
		Me.mnbRename = New TD.SandBar.MenuButtonItem()
		Me.mnbView = New TD.SandBar.MenuBarItem()
		Me.mnSaveExtent = New TD.SandBar.MenuButtonItem()
		Me.mnRecoverExtent = New TD.SandBar.MenuButtonItem()
		Me.mnExtent0 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent1 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent2 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent3 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent4 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent5 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent6 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent7 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent8 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent9 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent10 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent11 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent12 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent13 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent14 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent15 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent16 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent17 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent18 = New TD.SandBar.MenuButtonItem()
		Me.mnExtent19 = New TD.SandBar.MenuButtonItem()
		Me.mnbExtents = New TD.SandBar.MenuButtonItem()
		Me.mnbUndoView = New TD.SandBar.MenuButtonItem()
		Me.mnbRedoView = New TD.SandBar.MenuButtonItem()
		Me.mnbInfo = New TD.SandBar.MenuButtonItem()
		Me.mnbPointer = New TD.SandBar.MenuButtonItem()
		Me.mnbZoomIn = New TD.SandBar.MenuButtonItem()
		Me.mnbZoomOut = New TD.SandBar.MenuButtonItem()
		Me.mnbMoveMap = New TD.SandBar.MenuButtonItem()
		Me.mnbFull = New TD.SandBar.MenuButtonItem()
		Me.mnbZoombyclick = New TD.SandBar.MenuButtonItem()
		Me.mnbLegend = New TD.SandBar.MenuButtonItem()
		Me.mnbScale = New TD.SandBar.MenuButtonItem()
		Me.mnbMapRefresh = New TD.SandBar.MenuButtonItem()
		Me.mnbToolbars = New TD.SandBar.MenuButtonItem()
		Me.mnbStandartT = New TD.SandBar.MenuButtonItem()
		Me.mnbConnectionT = New TD.SandBar.MenuButtonItem()
		Me.mnbInsertT = New TD.SandBar.MenuButtonItem()
		Me.mnbViewT = New TD.SandBar.MenuButtonItem()
		Me.mnbPrintT = New TD.SandBar.MenuButtonItem()
		Me.mnbWindowT = New TD.SandBar.MenuButtonItem()
		Me.mnbAnnotationT = New TD.SandBar.MenuButtonItem()
		Me.mnbActiveThemeT = New TD.SandBar.MenuButtonItem()
		Me.mnbHeplT = New TD.SandBar.MenuButtonItem()
		Me.mnbColorT = New TD.SandBar.MenuButtonItem()
		Me.mnbStatusBarT = New TD.SandBar.MenuButtonItem()
		Me.mnbCustomT = New TD.SandBar.MenuButtonItem()
		Me.mnbInsert = New TD.SandBar.MenuBarItem()
		Me.mnbResetMeasure = New TD.SandBar.MenuButtonItem()
		Me.mnbResetRadius = New TD.SandBar.MenuButtonItem()
		Me.mnbClearText = New TD.SandBar.MenuButtonItem()
		Me.mnbClearCircle = New TD.SandBar.MenuButtonItem()
		Me.mnbClearRect = New TD.SandBar.MenuButtonItem()
		Me.mnbClearLine = New TD.SandBar.MenuButtonItem()
		Me.mnbClearPoint = New TD.SandBar.MenuButtonItem()
		Me.mnbClearAll = New TD.SandBar.MenuButtonItem()
		Me.mnbApagaText = New TD.SandBar.MenuButtonItem()
		Me.mnbOptions = New TD.SandBar.MenuBarItem()
		Me.mnLanguage = New TD.SandBar.MenuButtonItem()
		Me.mnbStandard = New TD.SandBar.MenuButtonItem()
		Me.mnbHelp = New TD.SandBar.MenuBarItem()
		Me.mnbPainel = New TD.SandBar.MenuButtonItem()
		Me.ToolBarConnection = New TD.SandBar.ToolBar()
		Me.btNewConection = New TD.SandBar.ButtonItem()
		Me.btManangerConection = New TD.SandBar.ButtonItem()
		Me.ToolBarWindow = New TD.SandBar.ToolBar()
		Me.btCascade = New TD.SandBar.ButtonItem()
		Me.btHorizontal = New TD.SandBar.ButtonItem()
		Me.btVertical = New TD.SandBar.ButtonItem()
		Me.btNewMapWindow = New TD.SandBar.ButtonItem()
		Me.btDataWindow = New TD.SandBar.ButtonItem()
		Me.btClose = New TD.SandBar.ButtonItem()
		Me.btWindowName = New TD.SandBar.ButtonItem()
		Me.btProperties = New TD.SandBar.ButtonItem()
		Me.toolbarview = New TD.SandBar.ToolBar()
		Me.btSaveExtent = New TD.SandBar.ButtonItem()
		Me.btExtents = New TD.SandBar.ButtonItem()
		Me.btUndo = New TD.SandBar.ButtonItem()
		Me.btRedo = New TD.SandBar.ButtonItem()
		Me.btInfo = New TD.SandBar.ButtonItem()
		Me.btPointer = New TD.SandBar.ButtonItem()
		Me.btZoomIn = New TD.SandBar.ButtonItem()
		Me.btZoomOut = New TD.SandBar.ButtonItem()
		Me.btMoveMap = New TD.SandBar.ButtonItem()
		Me.btFull = New TD.SandBar.ButtonItem()
		Me.btZoombyClick = New TD.SandBar.ButtonItem()
		Me.btLegend = New TD.SandBar.ButtonItem()
		Me.btScale = New TD.SandBar.ButtonItem()
		Me.brMapRefresh = New TD.SandBar.ButtonItem()
		Me.MenuBarItem1 = New TD.SandBar.MenuBarItem()
		Me.MenuBarItem2 = New TD.SandBar.MenuBarItem()
		Me.ContextMenuBarItem1 = New TD.SandBar.ContextMenuBarItem()
		Me.dlgSalvarImagem = New System.Windows.Forms.SaveFileDialog()
		Me.PrintSetup = New System.Windows.Forms.PageSetupDialog()
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
		Me.PreviewPrint = New System.Windows.Forms.PrintPreviewDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.dlgOpenGeoWorkspace = New System.Windows.Forms.OpenFileDialog()
		Me.dlgSaveGeoWorkspace = New System.Windows.Forms.SaveFileDialog()
		Me.MenuButtonItem3 = New TD.SandBar.MenuButtonItem()
		Me.hp = New System.Windows.Forms.HelpProvider()
		Me.cd = New System.Windows.Forms.ColorDialog()
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpMapa, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sbpTema, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.bottomSandBarDock.SuspendLayout()
		Me.leftSandBarDock.SuspendLayout()
		Me.rightSandBarDock.SuspendLayout()
		Me.topSandBarDock.SuspendLayout()
		Me.SuspendLayout()
		' 
		' StatusBar1
		' 
		Me.StatusBar1.Location = New System.Drawing.Point(37, 508)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() { Me.StatusBarPanel1, Me.StatusBarPanel3, Me.StatusBarPanel5, Me.StatusBarPanel4, Me.StatusBarPanel2, Me.sbpMapa, Me.sbpTema})
		Me.StatusBar1.ShowPanels = True
		Me.StatusBar1.Size = New System.Drawing.Size(965, 16)
		Me.StatusBar1.SizingGrip = False
		Me.StatusBar1.TabIndex = 3
		' 
		' StatusBarPanel1
		' 
		Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel1.Text = "Press F1 for Help"
		Me.StatusBarPanel1.ToolTipText = "Press F1 for Help"
		Me.StatusBarPanel1.Width = 102
		' 
		' StatusBarPanel3
		' 
		Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel3.Text = "Measure"
		Me.StatusBarPanel3.ToolTipText = "Measure"
		Me.StatusBarPanel3.Width = 58
		' 
		' StatusBarPanel5
		' 
		Me.StatusBarPanel5.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.StatusBarPanel5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel5.Text = "Radius"
		Me.StatusBarPanel5.ToolTipText = "Radius"
		Me.StatusBarPanel5.Width = 49
		' 
		' StatusBarPanel4
		' 
		Me.StatusBarPanel4.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.StatusBarPanel4.Width = 200
		' 
		' StatusBarPanel2
		' 
		Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel2.Width = 10
		' 
		' sbpMapa
		' 
		Me.sbpMapa.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.sbpMapa.Width = 273
		' 
		' sbpTema
		' 
		Me.sbpTema.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.sbpTema.Width = 273
		' 
		' SandBarManager1
		' 
		Me.SandBarManager1.OwnerForm = Me
		Me.SandBarManager1.Renderer = New TD.SandBar.Office2002Renderer()
		' 
		' bottomSandBarDock
		' 
		Me.bottomSandBarDock.Controls.Add(Me.toolbarCampo)
		Me.bottomSandBarDock.Controls.Add(Me.tbReserva)
		Me.bottomSandBarDock.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.bottomSandBarDock.Guid = New System.Guid("eedf43f9-61eb-417a-830b-69bd37b809a9")
		Me.bottomSandBarDock.Location = New System.Drawing.Point(0, 524)
		Me.bottomSandBarDock.Manager = Me.SandBarManager1
		Me.bottomSandBarDock.Name = "bottomSandBarDock"
		Me.bottomSandBarDock.Size = New System.Drawing.Size(1028, 26)
		Me.bottomSandBarDock.TabIndex = 23
		' 
		' toolbarCampo
		' 
		Me.toolbarCampo.AddRemoveButtonsVisible = False
		Me.toolbarCampo.Closable = False
		Me.toolbarCampo.DockLine = 1
		Me.toolbarCampo.DockOffset = 1
		Me.toolbarCampo.Guid = New System.Guid("5fece77e-5759-483b-858b-e0bde87e2144")
		Me.toolbarCampo.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.cbCampoItem, Me.cbTamanho})
		Me.toolbarCampo.Location = New System.Drawing.Point(2, 0)
		Me.toolbarCampo.Name = "toolbarCampo"
		Me.toolbarCampo.Size = New System.Drawing.Size(240, 26)
		Me.toolbarCampo.TabIndex = 8
		Me.toolbarCampo.Text = "Click Annotation"
		Me.toolbarCampo.Visible = False
		' 
		' cbCampoItem
		' 
		Me.cbCampoItem.ControlHeight = 21
		Me.cbCampoItem.MinimumControlWidth = 150
		' 
		' cbTamanho
		' 
		Me.cbTamanho.ControlHeight = 21
		Me.cbTamanho.ControlText = "0"
		Me.cbTamanho.Items.AddRange(New Object() { "6", "8", "10", "12", "14", "18", "24", "36", "72"})
		Me.cbTamanho.MinimumControlWidth = 60
		' 
		' tbReserva
		' 
		Me.tbReserva.AddRemoveButtonsVisible = False
		Me.tbReserva.Closable = False
		Me.tbReserva.DockLine = 1
		Me.tbReserva.DockOffset = 3
		Me.tbReserva.Enabled = False
		Me.tbReserva.Guid = New System.Guid("cc1ee88d-5e3e-4a61-bde4-b1a6014611cd")
		Me.tbReserva.ImageList = Me.ImageList1
		Me.tbReserva.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btThemeAnn, Me.btClickAnnotation})
		Me.tbReserva.Location = New System.Drawing.Point(244, 0)
		Me.tbReserva.Name = "tbReserva"
		Me.tbReserva.Size = New System.Drawing.Size(70, 26)
		Me.tbReserva.TabIndex = 9
		Me.tbReserva.Text = "ToolBar1"
		Me.tbReserva.Visible = False
		' 
		' ImageList1
		' 
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		' 
		' btThemeAnn
		' 
		Me.btThemeAnn.BuddyMenu = Me.mnbThemeAnn
		Me.btThemeAnn.ImageIndex = 4
		Me.btThemeAnn.ToolTipText = "Theme Annotation"
		Me.btThemeAnn.Visible = False
		' 
		' mnbThemeAnn
		' 
		Me.mnbThemeAnn.ImageIndex = 4
		Me.mnbThemeAnn.Text = "Theme Annotation"
		Me.mnbThemeAnn.Visible = False
		' 
		' btClickAnnotation
		' 
		Me.btClickAnnotation.BuddyMenu = Me.mnbClikAnnotation
		Me.btClickAnnotation.ImageIndex = 5
		Me.btClickAnnotation.ToolTipText = "Click Annotation"
		Me.btClickAnnotation.Visible = False
		' 
		' mnbClikAnnotation
		' 
		Me.mnbClikAnnotation.ImageIndex = 5
		Me.mnbClikAnnotation.Text = "Click Annotation"
		Me.mnbClikAnnotation.Visible = False
		' 
		' leftSandBarDock
		' 
		Me.leftSandBarDock.Controls.Add(Me.toolbarsInsert)
		Me.leftSandBarDock.Controls.Add(Me.ToolBarActive)
		Me.leftSandBarDock.Dock = System.Windows.Forms.DockStyle.Left
		Me.leftSandBarDock.Guid = New System.Guid("1f9b881b-d4c8-40ff-89b0-1d3ab64a3327")
		Me.leftSandBarDock.Location = New System.Drawing.Point(0, 49)
		Me.leftSandBarDock.Manager = Me.SandBarManager1
		Me.leftSandBarDock.Name = "leftSandBarDock"
		Me.leftSandBarDock.Size = New System.Drawing.Size(37, 475)
		Me.leftSandBarDock.TabIndex = 21
		' 
		' toolbarsInsert
		' 
		Me.toolbarsInsert.Closable = False
		Me.toolbarsInsert.DockOffset = 1
		Me.toolbarsInsert.Guid = New System.Guid("421aaf5d-2d8f-49bc-aec1-74b284b7a327")
		Me.toolbarsInsert.ImageList = Me.ImageList1
		Me.toolbarsInsert.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btMeasure, Me.btRadius, Me.btText, Me.btCircle, Me.btRect, Me.btLine, Me.btPoint, Me.btClear})
		Me.toolbarsInsert.Location = New System.Drawing.Point(0, 316)
		Me.toolbarsInsert.Name = "toolbarsInsert"
		Me.toolbarsInsert.Size = New System.Drawing.Size(37, 222)
		Me.toolbarsInsert.TabIndex = 5
		Me.toolbarsInsert.Text = "Annotation"
		' 
		' btMeasure
		' 
		Me.btMeasure.BuddyMenu = Me.mnbMeasure
		Me.btMeasure.Enabled = False
		Me.btMeasure.ImageIndex = 82
		Me.btMeasure.ToolTipText = "Measure"
		' 
		' mnbMeasure
		' 
		Me.mnbMeasure.Enabled = False
		Me.mnbMeasure.ImageIndex = 82
		Me.mnbMeasure.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftN
		Me.mnbMeasure.Text = "&Measure"
		' 
		' btRadius
		' 
		Me.btRadius.BuddyMenu = Me.mnbRadius
		Me.btRadius.Enabled = False
		Me.btRadius.ImageIndex = 21
		Me.btRadius.ToolTipText = "Radius"
		' 
		' mnbRadius
		' 
		Me.mnbRadius.Enabled = False
		Me.mnbRadius.ImageIndex = 21
		Me.mnbRadius.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftR
		Me.mnbRadius.Text = "&Radius"
		' 
		' btText
		' 
		Me.btText.BeginGroup = True
		Me.btText.BuddyMenu = Me.mnbText
		Me.btText.Enabled = False
		Me.btText.ImageIndex = 22
		Me.btText.ToolTipText = "Insert Text"
		' 
		' mnbText
		' 
		Me.mnbText.BeginGroup = True
		Me.mnbText.Enabled = False
		Me.mnbText.ImageIndex = 22
		Me.mnbText.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftT
		Me.mnbText.Text = "&Text"
		' 
		' btCircle
		' 
		Me.btCircle.BuddyMenu = Me.mnbCircle
		Me.btCircle.Enabled = False
		Me.btCircle.ImageIndex = 23
		Me.btCircle.ToolTipText = "Draw Circle"
		' 
		' mnbCircle
		' 
		Me.mnbCircle.Enabled = False
		Me.mnbCircle.ImageIndex = 23
		Me.mnbCircle.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE
		Me.mnbCircle.Text = "&Circle"
		' 
		' btRect
		' 
		Me.btRect.BuddyMenu = Me.mnbRect
		Me.btRect.Enabled = False
		Me.btRect.ImageIndex = 24
		Me.btRect.ToolTipText = "Draw Rectangle"
		' 
		' mnbRect
		' 
		Me.mnbRect.Enabled = False
		Me.mnbRect.ImageIndex = 24
		Me.mnbRect.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftG
		Me.mnbRect.Text = "Rect&angle"
		' 
		' btLine
		' 
		Me.btLine.BuddyMenu = Me.mnbLine
		Me.btLine.Enabled = False
		Me.btLine.ImageIndex = 25
		Me.btLine.ToolTipText = "Draw Line"
		' 
		' mnbLine
		' 
		Me.mnbLine.Enabled = False
		Me.mnbLine.ImageIndex = 25
		Me.mnbLine.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftH
		Me.mnbLine.Text = "&Line"
		' 
		' btPoint
		' 
		Me.btPoint.BuddyMenu = Me.mnbPoint
		Me.btPoint.Enabled = False
		Me.btPoint.ImageIndex = 26
		Me.btPoint.ToolTipText = "Insert Point Text"
		' 
		' mnbPoint
		' 
		Me.mnbPoint.Enabled = False
		Me.mnbPoint.ImageIndex = 26
		Me.mnbPoint.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
		Me.mnbPoint.Text = "&Point Text"
		' 
		' btClear
		' 
		Me.btClear.BeginGroup = True
		Me.btClear.Enabled = False
		Me.btClear.ImageIndex = 27
		Me.btClear.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbtResetMeasure, Me.btmnResetRadius, Me.btmnClearText, Me.mnbtClearCircle, Me.tbmnClearRect, Me.tbmnClearLine, Me.tbmnClearTextPoint, Me.tbmnClearAll})
		Me.btClear.MenuImageList = Me.ImageList1
		Me.btClear.ToolTipText = "Clear Annotation"
		' 
		' mnbtResetMeasure
		' 
		Me.mnbtResetMeasure.ImageIndex = 74
		Me.mnbtResetMeasure.Text = "Reset Measure"
		' 
		' btmnResetRadius
		' 
		Me.btmnResetRadius.ImageIndex = 75
		Me.btmnResetRadius.Text = "Reset Radius"
		' 
		' btmnClearText
		' 
		Me.btmnClearText.BeginGroup = True
		Me.btmnClearText.ImageIndex = 71
		Me.btmnClearText.Text = "Clear Text"
		' 
		' mnbtClearCircle
		' 
		Me.mnbtClearCircle.ImageIndex = 73
		Me.mnbtClearCircle.Text = "Clear Circle"
		' 
		' tbmnClearRect
		' 
		Me.tbmnClearRect.ImageIndex = 76
		Me.tbmnClearRect.Text = "Clear Rectangle"
		' 
		' tbmnClearLine
		' 
		Me.tbmnClearLine.ImageIndex = 84
		Me.tbmnClearLine.Text = "Clear Line"
		' 
		' tbmnClearTextPoint
		' 
		Me.tbmnClearTextPoint.ImageIndex = 72
		Me.tbmnClearTextPoint.Text = "Clear Point Text"
		' 
		' tbmnClearAll
		' 
		Me.tbmnClearAll.BeginGroup = True
		Me.tbmnClearAll.ImageIndex = 27
		Me.tbmnClearAll.Text = "Clear All"
		' 
		' ToolBarActive
		' 
		Me.ToolBarActive.Closable = False
		Me.ToolBarActive.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolBarActive.Guid = New System.Guid("5cc70cd8-a8d5-4643-802d-0c86a62350bf")
		Me.ToolBarActive.ImageList = Me.ImageList1
		Me.ToolBarActive.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btExportGoogle, Me.btSee, Me.btDisplay, Me.btLabel, Me.btByScale, Me.btSetMaximum, Me.btSetMinimum, Me.btScaleRange, Me.btPropertiesLeg, Me.btZoomActive, Me.btMoveTheme})
		Me.ToolBarActive.Location = New System.Drawing.Point(0, 2)
		Me.ToolBarActive.Name = "ToolBarActive"
		Me.ToolBarActive.Size = New System.Drawing.Size(37, 312)
		Me.ToolBarActive.TabIndex = 6
		Me.ToolBarActive.Text = "Active Theme"
		' 
		' btExportGoogle
		' 
		Me.btExportGoogle.BuddyMenu = Me.mnbExportGoogle
		Me.btExportGoogle.ImageIndex = 96
		Me.btExportGoogle.ToolTipText = "Export to Google Earth KML"
		' 
		' mnbExportGoogle
		' 
		Me.mnbExportGoogle.ImageIndex = 96
		Me.mnbExportGoogle.Text = "Export to Google Earth KML"
		' 
		' btSee
		' 
		Me.btSee.BeginGroup = True
		Me.btSee.BuddyMenu = Me.mnbSee
		Me.btSee.ImageIndex = 81
		Me.btSee.ToolTipText = "See Thematic Symbols"
		' 
		' mnbSee
		' 
		Me.mnbSee.BeginGroup = True
		Me.mnbSee.ImageIndex = 81
		Me.mnbSee.Text = "&See Thematic Symbols"
		' 
		' btDisplay
		' 
		Me.btDisplay.BeginGroup = True
		Me.btDisplay.BuddyMenu = Me.mnbDisplay
		Me.btDisplay.ImageIndex = 77
		Me.btDisplay.ToolTipText = "Display"
		' 
		' mnbDisplay
		' 
		Me.mnbDisplay.ImageIndex = 77
		Me.mnbDisplay.Shortcut = System.Windows.Forms.Shortcut.CtrlD
		Me.mnbDisplay.Text = "&Display"
		' 
		' btLabel
		' 
		Me.btLabel.BuddyMenu = Me.mnbLabel
		Me.btLabel.ImageIndex = 79
		Me.btLabel.ToolTipText = "Label"
		' 
		' mnbLabel
		' 
		Me.mnbLabel.ImageIndex = 79
		Me.mnbLabel.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftL
		Me.mnbLabel.Text = "&Label"
		' 
		' btByScale
		' 
		Me.btByScale.BeginGroup = True
		Me.btByScale.BuddyMenu = Me.mnbByScale
		Me.btByScale.ImageIndex = 70
		Me.btByScale.ToolTipText = "By Scale"
		' 
		' mnbByScale
		' 
		Me.mnbByScale.BeginGroup = True
		Me.mnbByScale.ImageIndex = 70
		Me.mnbByScale.Shortcut = System.Windows.Forms.Shortcut.CtrlB
		Me.mnbByScale.Text = "&By Scale"
		' 
		' btSetMaximum
		' 
		Me.btSetMaximum.BuddyMenu = Me.mnbSetMaximum
		Me.btSetMaximum.ImageIndex = 85
		Me.btSetMaximum.ToolTipText = "Set Maximum Scale"
		' 
		' mnbSetMaximum
		' 
		Me.mnbSetMaximum.ImageIndex = 85
		Me.mnbSetMaximum.Text = "Set Maximum Scale"
		' 
		' btSetMinimum
		' 
		Me.btSetMinimum.BuddyMenu = Me.mnbSetMinimum
		Me.btSetMinimum.ImageIndex = 86
		Me.btSetMinimum.ToolTipText = "Set Minimum Scale"
		' 
		' mnbSetMinimum
		' 
		Me.mnbSetMinimum.ImageIndex = 86
		Me.mnbSetMinimum.Text = "Set Minimum Scale"
		' 
		' btScaleRange
		' 
		Me.btScaleRange.BuddyMenu = Me.mnbScaleRange
		Me.btScaleRange.ImageIndex = 87
		Me.btScaleRange.ToolTipText = "Scale Range"
		' 
		' mnbScaleRange
		' 
		Me.mnbScaleRange.ImageIndex = 87
		Me.mnbScaleRange.Shortcut = System.Windows.Forms.Shortcut.CtrlR
		Me.mnbScaleRange.Text = "Scale &Range"
		' 
		' btPropertiesLeg
		' 
		Me.btPropertiesLeg.BeginGroup = True
		Me.btPropertiesLeg.BuddyMenu = Me.mnbPropertiesLeg
		Me.btPropertiesLeg.ImageIndex = 80
		Me.btPropertiesLeg.ToolTipText = "Active Theme Properties"
		' 
		' mnbPropertiesLeg
		' 
		Me.mnbPropertiesLeg.BeginGroup = True
		Me.mnbPropertiesLeg.ImageIndex = 80
		Me.mnbPropertiesLeg.Shortcut = System.Windows.Forms.Shortcut.CtrlA
		Me.mnbPropertiesLeg.Text = "&Active Theme Properties"
		' 
		' btZoomActive
		' 
		Me.btZoomActive.BeginGroup = True
		Me.btZoomActive.BuddyMenu = Me.mnbZoomActive
		Me.btZoomActive.ImageIndex = 83
		Me.btZoomActive.ToolTipText = "Zoom by Active Theme"
		' 
		' mnbZoomActive
		' 
		Me.mnbZoomActive.BeginGroup = True
		Me.mnbZoomActive.ImageIndex = 83
		Me.mnbZoomActive.Shortcut = System.Windows.Forms.Shortcut.CtrlM
		Me.mnbZoomActive.Text = "&Zoom Active Theme"
		' 
		' btMoveTheme
		' 
		Me.btMoveTheme.ImageIndex = 68
		Me.btMoveTheme.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbMoveTopB, Me.mnbMoveUpB, Me.mnbMoveDownB, Me.mnbMoveBottomB})
		Me.btMoveTheme.MenuImageList = Me.ImageList1
		Me.btMoveTheme.ToolTipText = "Move Top"
		' 
		' mnbMoveTopB
		' 
		Me.mnbMoveTopB.ImageIndex = 68
		Me.mnbMoveTopB.Text = "Move Top"
		' 
		' mnbMoveUpB
		' 
		Me.mnbMoveUpB.ImageIndex = 69
		Me.mnbMoveUpB.Text = "Move Up"
		' 
		' mnbMoveDownB
		' 
		Me.mnbMoveDownB.BeginGroup = True
		Me.mnbMoveDownB.ImageIndex = 67
		Me.mnbMoveDownB.Text = "Move Down"
		' 
		' mnbMoveBottomB
		' 
		Me.mnbMoveBottomB.ImageIndex = 66
		Me.mnbMoveBottomB.Text = "Move Bottom"
		' 
		' rightSandBarDock
		' 
		Me.rightSandBarDock.Controls.Add(Me.toolbarPalleteColor)
		Me.rightSandBarDock.Dock = System.Windows.Forms.DockStyle.Right
		Me.rightSandBarDock.Guid = New System.Guid("858d0328-8fb3-436e-b93c-7bb7108af040")
		Me.rightSandBarDock.Location = New System.Drawing.Point(1002, 49)
		Me.rightSandBarDock.Manager = Me.SandBarManager1
		Me.rightSandBarDock.Name = "rightSandBarDock"
		Me.rightSandBarDock.Size = New System.Drawing.Size(26, 475)
		Me.rightSandBarDock.TabIndex = 22
		' 
		' toolbarPalleteColor
		' 
		Me.toolbarPalleteColor.AddRemoveButtonsVisible = False
		Me.toolbarPalleteColor.Closable = False
		Me.toolbarPalleteColor.Enabled = False
		Me.toolbarPalleteColor.Guid = New System.Guid("4d121086-1e6c-4da7-8348-b5cc7695f48c")
		Me.toolbarPalleteColor.ImageList = Me.ilColors
		Me.toolbarPalleteColor.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.bt0_0_0, Me.bt0_0_128, Me.bt0_0_255, Me.bt0_128_0, Me.bt0_128_128, Me.bt0_255_0, Me.bt0_255_255, Me.bt128_0_0, Me.bt128_0_128, Me.bt128_128_0, Me.bt128_128_128, Me.bt192_192_192, Me.bt255_0_0, Me.bt255_0_255, Me.bt255_255_0, Me.bt255_255_255, Me.bt255_255_128, Me.bt221_238_255, Me.bt128_64_0, Me.btO_191_0, Me.btAllColors, Me.btFill, Me.btOutline})
		Me.toolbarPalleteColor.Location = New System.Drawing.Point(0, 2)
		Me.toolbarPalleteColor.Name = "toolbarPalleteColor"
		Me.toolbarPalleteColor.Size = New System.Drawing.Size(26, 553)
		Me.toolbarPalleteColor.TabIndex = 7
		Me.toolbarPalleteColor.Text = "Colors Palette"
		' 
		' ilColors
		' 
		Me.ilColors.ImageSize = New System.Drawing.Size(16, 16)
		Me.ilColors.ImageStream = CType(resources.GetObject("ilColors.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ilColors.TransparentColor = System.Drawing.Color.Transparent
		' 
		' bt0_0_0
		' 
		Me.bt0_0_0.ImageIndex = 0
		Me.bt0_0_0.ToolTipText = "0,0,0"
		' 
		' bt0_0_128
		' 
		Me.bt0_0_128.ImageIndex = 1
		Me.bt0_0_128.ToolTipText = "0,0,128"
		' 
		' bt0_0_255
		' 
		Me.bt0_0_255.ImageIndex = 2
		Me.bt0_0_255.ToolTipText = "0,0,255"
		' 
		' bt0_128_0
		' 
		Me.bt0_128_0.ImageIndex = 3
		Me.bt0_128_0.ToolTipText = "0,128,0"
		' 
		' bt0_128_128
		' 
		Me.bt0_128_128.ImageIndex = 4
		Me.bt0_128_128.ToolTipText = "0,128,128"
		' 
		' bt0_255_0
		' 
		Me.bt0_255_0.ImageIndex = 5
		Me.bt0_255_0.ToolTipText = "0,255,0"
		' 
		' bt0_255_255
		' 
		Me.bt0_255_255.ImageIndex = 6
		Me.bt0_255_255.ToolTipText = "0,255,255"
		' 
		' bt128_0_0
		' 
		Me.bt128_0_0.ImageIndex = 7
		Me.bt128_0_0.ToolTipText = "128,0,0"
		' 
		' bt128_0_128
		' 
		Me.bt128_0_128.ImageIndex = 8
		Me.bt128_0_128.ToolTipText = "128,0,128"
		' 
		' bt128_128_0
		' 
		Me.bt128_128_0.ImageIndex = 9
		Me.bt128_128_0.ToolTipText = "128,128,0"
		' 
		' bt128_128_128
		' 
		Me.bt128_128_128.ImageIndex = 10
		Me.bt128_128_128.ToolTipText = "128,128,128"
		' 
		' bt192_192_192
		' 
		Me.bt192_192_192.ImageIndex = 11
		Me.bt192_192_192.ToolTipText = "192,192,192"
		' 
		' bt255_0_0
		' 
		Me.bt255_0_0.ImageIndex = 12
		Me.bt255_0_0.ToolTipText = "255,0,0"
		' 
		' bt255_0_255
		' 
		Me.bt255_0_255.ImageIndex = 13
		Me.bt255_0_255.ToolTipText = "255,0,255"
		' 
		' bt255_255_0
		' 
		Me.bt255_255_0.ImageIndex = 14
		Me.bt255_255_0.ToolTipText = "255,255,0"
		' 
		' bt255_255_255
		' 
		Me.bt255_255_255.ImageIndex = 15
		Me.bt255_255_255.ToolTipText = "255,255,255"
		' 
		' bt255_255_128
		' 
		Me.bt255_255_128.ImageIndex = 19
		Me.bt255_255_128.ToolTipText = "255,255,128"
		' 
		' bt221_238_255
		' 
		Me.bt221_238_255.ImageIndex = 20
		Me.bt221_238_255.ToolTipText = "221,238,255"
		' 
		' bt128_64_0
		' 
		Me.bt128_64_0.ImageIndex = 21
		Me.bt128_64_0.ToolTipText = "128,64,0"
		' 
		' btO_191_0
		' 
		Me.btO_191_0.ImageIndex = 22
		Me.btO_191_0.ToolTipText = "0,191,0"
		' 
		' btAllColors
		' 
		Me.btAllColors.ImageIndex = 18
		Me.btAllColors.ToolTipText = "Others Colors"
		' 
		' btFill
		' 
		Me.btFill.Checked = True
		Me.btFill.ImageIndex = 16
		Me.btFill.ToolTipText = "Fill"
		' 
		' btOutline
		' 
		Me.btOutline.ImageIndex = 17
		Me.btOutline.ToolTipText = "Boundaries"
		' 
		' topSandBarDock
		' 
		Me.topSandBarDock.Controls.Add(Me.toolbarstandart)
		Me.topSandBarDock.Controls.Add(Me.toolbarconection)
		Me.topSandBarDock.Controls.Add(Me.toolbarsprint)
		Me.topSandBarDock.Controls.Add(Me.toolbarHelp)
		Me.topSandBarDock.Controls.Add(Me.MenuBar1)
		Me.topSandBarDock.Controls.Add(Me.ToolBarConnection)
		Me.topSandBarDock.Controls.Add(Me.ToolBarWindow)
		Me.topSandBarDock.Controls.Add(Me.toolbarview)
		Me.topSandBarDock.Dock = System.Windows.Forms.DockStyle.Top
		Me.topSandBarDock.Guid = New System.Guid("3bb71a14-9abb-48dd-a25e-5c5f401e8211")
		Me.topSandBarDock.Location = New System.Drawing.Point(0, 0)
		Me.topSandBarDock.Manager = Me.SandBarManager1
		Me.topSandBarDock.Name = "topSandBarDock"
		Me.topSandBarDock.Size = New System.Drawing.Size(1028, 49)
		Me.topSandBarDock.TabIndex = 24
		' 
		' toolbarstandart
		' 
		Me.toolbarstandart.Closable = False
		Me.toolbarstandart.DockLine = 1
		Me.toolbarstandart.Guid = New System.Guid("ce8f61b2-de72-42ec-8060-8c0f4e1f8fd0")
		Me.toolbarstandart.ImageList = Me.ImageList1
		Me.toolbarstandart.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btNewWorkspace, Me.btOpenMap, Me.btSaveWorkspace, Me.btSaveAs, Me.btCopy, Me.btExport})
		Me.toolbarstandart.Location = New System.Drawing.Point(2, 23)
		Me.toolbarstandart.Name = "toolbarstandart"
		Me.toolbarstandart.Size = New System.Drawing.Size(169, 26)
		Me.toolbarstandart.TabIndex = 1
		Me.toolbarstandart.Text = "Standart"
		' 
		' btNewWorkspace
		' 
		Me.btNewWorkspace.BuddyMenu = Me.mnbNewWorkspace
		Me.btNewWorkspace.ImageIndex = 54
		Me.btNewWorkspace.ToolTipText = "New Workspace"
		' 
		' mnbNewWorkspace
		' 
		Me.mnbNewWorkspace.ImageIndex = 54
		Me.mnbNewWorkspace.Shortcut = System.Windows.Forms.Shortcut.CtrlW
		Me.mnbNewWorkspace.Text = "&New Workspace"
		' 
		' btOpenMap
		' 
		Me.btOpenMap.BuddyMenu = Me.mnbOpenWorkspace
		Me.btOpenMap.ImageIndex = 55
		Me.btOpenMap.ToolTipText = "Open Workspace"
		' 
		' mnbOpenWorkspace
		' 
		Me.mnbOpenWorkspace.ImageIndex = 55
		Me.mnbOpenWorkspace.Shortcut = System.Windows.Forms.Shortcut.CtrlO
		Me.mnbOpenWorkspace.Text = "&Open Workspace"
		' 
		' btSaveWorkspace
		' 
		Me.btSaveWorkspace.BuddyMenu = Me.mnbSaveWorkspace
		Me.btSaveWorkspace.Enabled = False
		Me.btSaveWorkspace.ImageIndex = 60
		Me.btSaveWorkspace.ToolTipText = "Save Workspace"
		' 
		' mnbSaveWorkspace
		' 
		Me.mnbSaveWorkspace.Enabled = False
		Me.mnbSaveWorkspace.ImageIndex = 60
		Me.mnbSaveWorkspace.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.mnbSaveWorkspace.Text = "&Save Workspace"
		' 
		' btSaveAs
		' 
		Me.btSaveAs.BuddyMenu = Me.mnbSaveWorkspaceAs
		Me.btSaveAs.Enabled = False
		Me.btSaveAs.ImageIndex = 59
		Me.btSaveAs.ToolTipText = "Save Workspace As"
		' 
		' mnbSaveWorkspaceAs
		' 
		Me.mnbSaveWorkspaceAs.Enabled = False
		Me.mnbSaveWorkspaceAs.ImageIndex = 59
		Me.mnbSaveWorkspaceAs.Text = "Save &Workspace As"
		' 
		' btCopy
		' 
		Me.btCopy.BeginGroup = True
		Me.btCopy.BuddyMenu = Me.mnbCopy
		Me.btCopy.Enabled = False
		Me.btCopy.ImageIndex = 42
		Me.btCopy.ToolTipText = "Copy to ClipBoard"
		' 
		' mnbCopy
		' 
		Me.mnbCopy.BeginGroup = True
		Me.mnbCopy.Enabled = False
		Me.mnbCopy.ImageIndex = 42
		Me.mnbCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.mnbCopy.Text = "&Copy to Clipboard"
		' 
		' btExport
		' 
		Me.btExport.BuddyMenu = Me.mnbExport
		Me.btExport.Enabled = False
		Me.btExport.ImageIndex = 45
		Me.btExport.ToolTipText = "Export Map"
		' 
		' mnbExport
		' 
		Me.mnbExport.Enabled = False
		Me.mnbExport.ImageIndex = 45
		Me.mnbExport.Shortcut = System.Windows.Forms.Shortcut.CtrlE
		Me.mnbExport.Text = "&Export Map"
		' 
		' toolbarconection
		' 
		Me.toolbarconection.Closable = False
		Me.toolbarconection.DockLine = 1
		Me.toolbarconection.DockOffset = 2
		Me.toolbarconection.Guid = New System.Guid("fb524cf7-0a76-4000-9407-24b20db9f3c8")
		Me.toolbarconection.ImageList = Me.ImageList1
		Me.toolbarconection.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btAddLayer, Me.btAddImage, Me.btAddLabel, Me.btAddQuery, Me.btAddThematic, Me.btRemoveLayer})
		Me.toolbarconection.Location = New System.Drawing.Point(245, 23)
		Me.toolbarconection.Name = "toolbarconection"
		Me.toolbarconection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.toolbarconection.Size = New System.Drawing.Size(162, 26)
		Me.toolbarconection.TabIndex = 3
		Me.toolbarconection.Text = "Insert"
		' 
		' btAddLayer
		' 
		Me.btAddLayer.BeginGroup = True
		Me.btAddLayer.BuddyMenu = Me.mnbAddLayer
		Me.btAddLayer.Enabled = False
		Me.btAddLayer.ImageIndex = 33
		Me.btAddLayer.ToolTipText = "Add Map"
		' 
		' mnbAddLayer
		' 
		Me.mnbAddLayer.Enabled = False
		Me.mnbAddLayer.ImageIndex = 33
		Me.mnbAddLayer.Shortcut = System.Windows.Forms.Shortcut.Ins
		Me.mnbAddLayer.Text = "&Add Map"
		' 
		' btAddImage
		' 
		Me.btAddImage.BuddyMenu = Me.mnbAddImage
		Me.btAddImage.ImageIndex = 30
		Me.btAddImage.ToolTipText = "Add Image"
		' 
		' mnbAddImage
		' 
		Me.mnbAddImage.ImageIndex = 30
		Me.mnbAddImage.Shortcut = System.Windows.Forms.Shortcut.CtrlI
		Me.mnbAddImage.Text = "Add &Image"
		' 
		' btAddLabel
		' 
		Me.btAddLabel.BuddyMenu = Me.mnbAddLabel
		Me.btAddLabel.Enabled = False
		Me.btAddLabel.ImageIndex = 31
		Me.btAddLabel.ToolTipText = "Add Label"
		' 
		' mnbAddLabel
		' 
		Me.mnbAddLabel.Enabled = False
		Me.mnbAddLabel.ImageIndex = 31
		Me.mnbAddLabel.Shortcut = System.Windows.Forms.Shortcut.CtrlL
		Me.mnbAddLabel.Text = "Add &Label"
		' 
		' btAddQuery
		' 
		Me.btAddQuery.BuddyMenu = Me.mnbAddQuery
		Me.btAddQuery.Enabled = False
		Me.btAddQuery.ImageIndex = 34
		Me.btAddQuery.ToolTipText = "Add Query"
		' 
		' mnbAddQuery
		' 
		Me.mnbAddQuery.Enabled = False
		Me.mnbAddQuery.ImageIndex = 34
		Me.mnbAddQuery.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
		Me.mnbAddQuery.Text = "Add &Query"
		' 
		' btAddThematic
		' 
		Me.btAddThematic.BuddyMenu = Me.mnbAddThematic
		Me.btAddThematic.Enabled = False
		Me.btAddThematic.ImageIndex = 35
		Me.btAddThematic.ToolTipText = "Add Thematic"
		' 
		' mnbAddThematic
		' 
		Me.mnbAddThematic.Enabled = False
		Me.mnbAddThematic.ImageIndex = 35
		Me.mnbAddThematic.Shortcut = System.Windows.Forms.Shortcut.CtrlT
		Me.mnbAddThematic.Text = "Add &Thematic"
		' 
		' btRemoveLayer
		' 
		Me.btRemoveLayer.BuddyMenu = Me.mnbRemoveLayer
		Me.btRemoveLayer.Enabled = False
		Me.btRemoveLayer.ImageIndex = 58
		Me.btRemoveLayer.ToolTipText = "Remove Theme"
		' 
		' mnbRemoveLayer
		' 
		Me.mnbRemoveLayer.Enabled = False
		Me.mnbRemoveLayer.ImageIndex = 58
		Me.mnbRemoveLayer.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.mnbRemoveLayer.Text = "&Remove Theme"
		' 
		' toolbarsprint
		' 
		Me.toolbarsprint.Closable = False
		Me.toolbarsprint.DockLine = 1
		Me.toolbarsprint.DockOffset = 5
		Me.toolbarsprint.Guid = New System.Guid("f5616411-e11d-43de-a9ef-2dfc60d2c531")
		Me.toolbarsprint.ImageList = Me.ImageList1
		Me.toolbarsprint.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btPrintSetup, Me.btPrintPreview, Me.btPrintMap, Me.btPrintVetorial})
		Me.toolbarsprint.Location = New System.Drawing.Point(1023, 23)
		Me.toolbarsprint.Name = "toolbarsprint"
		Me.toolbarsprint.Size = New System.Drawing.Size(123, 26)
		Me.toolbarsprint.TabIndex = 6
		Me.toolbarsprint.Text = "Print"
		' 
		' btPrintSetup
		' 
		Me.btPrintSetup.BuddyMenu = Me.mnbPrintSetup
		Me.btPrintSetup.Enabled = False
		Me.btPrintSetup.ImageIndex = 6
		Me.btPrintSetup.ToolTipText = "Print Setup"
		Me.btPrintSetup.Visible = False
		' 
		' mnbPrintSetup
		' 
		Me.mnbPrintSetup.BeginGroup = True
		Me.mnbPrintSetup.Enabled = False
		Me.mnbPrintSetup.ImageIndex = 6
		Me.mnbPrintSetup.Text = "Pr&int Setup"
		' 
		' btPrintPreview
		' 
		Me.btPrintPreview.BuddyMenu = Me.mnbPrintPreview
		Me.btPrintPreview.Enabled = False
		Me.btPrintPreview.ImageIndex = 7
		Me.btPrintPreview.ToolTipText = "Print Preview"
		Me.btPrintPreview.Visible = False
		' 
		' mnbPrintPreview
		' 
		Me.mnbPrintPreview.Enabled = False
		Me.mnbPrintPreview.ImageIndex = 7
		Me.mnbPrintPreview.Text = "P&rint Preview"
		' 
		' btPrintMap
		' 
		Me.btPrintMap.BuddyMenu = Me.mnbPrintMap
		Me.btPrintMap.Enabled = False
		Me.btPrintMap.ImageIndex = 8
		Me.btPrintMap.ToolTipText = "Print Map"
		' 
		' mnbPrintMap
		' 
		Me.mnbPrintMap.Enabled = False
		Me.mnbPrintMap.ImageIndex = 8
		Me.mnbPrintMap.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnbPrintMap.Text = "&Print Map"
		' 
		' btPrintVetorial
		' 
		Me.btPrintVetorial.BeginGroup = True
		Me.btPrintVetorial.BuddyMenu = Me.mnbPrintVetorial
		Me.btPrintVetorial.Enabled = False
		Me.btPrintVetorial.ImageIndex = 56
		Me.btPrintVetorial.ToolTipText = "Print Vectorial"
		Me.btPrintVetorial.Visible = False
		' 
		' mnbPrintVetorial
		' 
		Me.mnbPrintVetorial.BeginGroup = True
		Me.mnbPrintVetorial.Enabled = False
		Me.mnbPrintVetorial.ImageIndex = 56
		Me.mnbPrintVetorial.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
		Me.mnbPrintVetorial.Text = "Print &Vectorial"
		' 
		' toolbarHelp
		' 
		Me.toolbarHelp.Closable = False
		Me.toolbarHelp.DockLine = 1
		Me.toolbarHelp.DockOffset = 5
		Me.toolbarHelp.Guid = New System.Guid("2558a00e-6290-4491-a20a-eb50734dda00")
		Me.toolbarHelp.ImageList = Me.ImageList1
		Me.toolbarHelp.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btAbout, Me.btHelpTopics})
		Me.toolbarHelp.Location = New System.Drawing.Point(1148, 23)
		Me.toolbarHelp.Name = "toolbarHelp"
		Me.toolbarHelp.Size = New System.Drawing.Size(70, 26)
		Me.toolbarHelp.TabIndex = 7
		Me.toolbarHelp.Text = "Help"
		' 
		' btAbout
		' 
		Me.btAbout.BuddyMenu = Me.mnbAbout
		Me.btAbout.ImageIndex = 65
		Me.btAbout.ToolTipText = "About EvtaRa"
		Me.btAbout.Visible = False
		' 
		' mnbAbout
		' 
		Me.mnbAbout.BeginGroup = True
		Me.mnbAbout.ImageIndex = 65
		Me.mnbAbout.Text = "&About EvtaRa"
		' 
		' btHelpTopics
		' 
		Me.btHelpTopics.BuddyMenu = Me.mnbHelpTopics
		Me.btHelpTopics.ImageIndex = 64
		Me.btHelpTopics.ToolTipText = "Help Topics"
		' 
		' mnbHelpTopics
		' 
		Me.mnbHelpTopics.BeginGroup = True
		Me.mnbHelpTopics.ImageIndex = 64
		Me.mnbHelpTopics.Text = "&Help Topics"
		' 
		' MenuBar1
		' 
		Me.MenuBar1.Guid = New System.Guid("af3b8800-b25e-4ed5-a104-ac5d0eab9d6f")
		Me.MenuBar1.ImageList = Me.ImageList1
		Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbFile, Me.mnbConection, Me.mnbInsert2, Me.mnbActive, Me.mnbView, Me.mnbInsert, Me.mnbOptions, Me.mnbWindows, Me.mnbHelp})
		Me.MenuBar1.Location = New System.Drawing.Point(2, 0)
		Me.MenuBar1.Movable = False
		Me.MenuBar1.Name = "MenuBar1"
		Me.MenuBar1.OwnerForm = Me
		Me.MenuBar1.Size = New System.Drawing.Size(1026, 23)
		Me.MenuBar1.TabIndex = 2
		' 
		' mnbWindows
		' 
		Me.mnbWindows.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbCascade, Me.mnbTileHorizon, Me.mnbTileVertical, Me.mnbNewMapWindow, Me.mnbDataWindow, Me.mnbClose, Me.mnbWindowname, Me.mnbProperties})
		Me.mnbWindows.MdiWindowList = True
		Me.mnbWindows.ShowIconsOnMdiWindowList = True
		Me.mnbWindows.Text = "&Window"
		' 
		' mnbCascade
		' 
		Me.mnbCascade.ImageIndex = 37
		Me.mnbCascade.Text = "&Cascade"
		' 
		' mnbTileHorizon
		' 
		Me.mnbTileHorizon.ImageIndex = 61
		Me.mnbTileHorizon.Text = "Tile &Horizontally"
		' 
		' mnbTileVertical
		' 
		Me.mnbTileVertical.ImageIndex = 62
		Me.mnbTileVertical.Text = "Tile &Vertically"
		' 
		' mnbNewMapWindow
		' 
		Me.mnbNewMapWindow.BeginGroup = True
		Me.mnbNewMapWindow.ImageIndex = 53
		Me.mnbNewMapWindow.Text = "&New Map Window"
		' 
		' mnbDataWindow
		' 
		Me.mnbDataWindow.ImageIndex = 88
		Me.mnbDataWindow.Text = "New &Data Window"
		' 
		' mnbClose
		' 
		Me.mnbClose.ImageIndex = 38
		Me.mnbClose.Text = "C&lose Window"
		' 
		' mnbWindowname
		' 
		Me.mnbWindowname.BeginGroup = True
		Me.mnbWindowname.ImageIndex = 63
		Me.mnbWindowname.Text = "&Window Name"
		' 
		' mnbProperties
		' 
		Me.mnbProperties.ImageIndex = 57
		Me.mnbProperties.Text = "&Properties"
		' 
		' mnbFile
		' 
		Me.mnbFile.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbNewWorkspace, Me.mnbOpenWorkspace, Me.mnbSaveWorkspace, Me.mnbSaveWorkspaceAs, Me.mnbCopy, Me.mnbExport, Me.mnbPrintSetup, Me.mnbPrintPreview, Me.mnbPrintMap, Me.mnbPrintVetorial, Me.mnbExit})
		Me.mnbFile.Text = "&File"
		' 
		' mnbExit
		' 
		Me.mnbExit.BeginGroup = True
		Me.mnbExit.ImageIndex = 44
		Me.mnbExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
		Me.mnbExit.Text = "E&xit "
		' 
		' mnbConection
		' 
		Me.mnbConection.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbNewConection, Me.mnbManangerConection})
		Me.mnbConection.Text = "&Connection"
		' 
		' mnbNewConection
		' 
		Me.mnbNewConection.ImageIndex = 52
		Me.mnbNewConection.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.mnbNewConection.Text = "&New Connection"
		' 
		' mnbManangerConection
		' 
		Me.mnbManangerConection.ImageIndex = 41
		Me.mnbManangerConection.Text = "&Connection Manager"
		' 
		' mnbInsert2
		' 
		Me.mnbInsert2.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbAddLayer, Me.mnbAddImage, Me.mnbAddLabel, Me.mnbAddQuery, Me.mnbAddThematic, Me.mnbRemoveLayer})
		Me.mnbInsert2.Text = "&Insert"
		' 
		' mnbActive
		' 
		Me.mnbActive.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbExportGoogle, Me.mnbSee, Me.mnbMoveTheme, Me.mnbDisplay, Me.mnbLabel, Me.mnbByScale, Me.mnbSetMaximum, Me.mnbSetMinimum, Me.mnbScaleRange, Me.mnbZoomActive, Me.mnbPropertiesLeg, Me.mnbRename})
		Me.mnbActive.Text = "&Active Theme"
		' 
		' mnbMoveTheme
		' 
		Me.mnbMoveTheme.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbMoveTop, Me.mnbMoveUp, Me.mnbMoveDown, Me.mnbMoveBottom})
		Me.mnbMoveTheme.Text = "&Move Theme"
		' 
		' mnbMoveTop
		' 
		Me.mnbMoveTop.ImageIndex = 68
		Me.mnbMoveTop.Text = "Move &Top"
		' 
		' mnbMoveUp
		' 
		Me.mnbMoveUp.ImageIndex = 69
		Me.mnbMoveUp.Text = "Move &Up"
		' 
		' mnbMoveDown
		' 
		Me.mnbMoveDown.BeginGroup = True
		Me.mnbMoveDown.ImageIndex = 67
		Me.mnbMoveDown.Text = "Move &Down"
		' 
		' mnbMoveBottom
		' 
		Me.mnbMoveBottom.ImageIndex = 66
		Me.mnbMoveBottom.Text = "Move &Bottom"
		' 
		' mnbRename
		' 
		Me.mnbRename.Shortcut = System.Windows.Forms.Shortcut.F2
		Me.mnbRename.Text = "Re&name"
		Me.mnbRename.Visible = False
		' 
		' mnbView
		' 
		Me.mnbView.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnSaveExtent, Me.mnRecoverExtent, Me.mnbExtents, Me.mnbUndoView, Me.mnbRedoView, Me.mnbInfo, Me.mnbPointer, Me.mnbZoomIn, Me.mnbZoomOut, Me.mnbMoveMap, Me.mnbFull, Me.mnbZoombyclick, Me.mnbLegend, Me.mnbScale, Me.mnbMapRefresh, Me.mnbToolbars})
		Me.mnbView.Text = "&View"
		' 
		' mnSaveExtent
		' 
		Me.mnSaveExtent.Enabled = False
		Me.mnSaveExtent.ImageIndex = 90
		Me.mnSaveExtent.Shortcut = System.Windows.Forms.Shortcut.CtrlX
		Me.mnSaveExtent.Text = "Save Map &Extent"
		' 
		' mnRecoverExtent
		' 
		Me.mnRecoverExtent.Enabled = False
		Me.mnRecoverExtent.ImageIndex = 91
		Me.mnRecoverExtent.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnExtent0, Me.mnExtent1, Me.mnExtent2, Me.mnExtent3, Me.mnExtent4, Me.mnExtent5, Me.mnExtent6, Me.mnExtent7, Me.mnExtent8, Me.mnExtent9, Me.mnExtent10, Me.mnExtent11, Me.mnExtent12, Me.mnExtent13, Me.mnExtent14, Me.mnExtent15, Me.mnExtent16, Me.mnExtent17, Me.mnExtent18, Me.mnExtent19})
		Me.mnRecoverExtent.Text = "Map Extents"
		Me.mnRecoverExtent.Visible = False
		' 
		' mnExtent0
		' 
		Me.mnExtent0.Shortcut = System.Windows.Forms.Shortcut.Ctrl0
		Me.mnExtent0.Text = "0"
		' 
		' mnExtent1
		' 
		Me.mnExtent1.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
		Me.mnExtent1.Text = "1"
		' 
		' mnExtent2
		' 
		Me.mnExtent2.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
		Me.mnExtent2.Text = "2"
		' 
		' mnExtent3
		' 
		Me.mnExtent3.Shortcut = System.Windows.Forms.Shortcut.Ctrl3
		Me.mnExtent3.Text = "3"
		' 
		' mnExtent4
		' 
		Me.mnExtent4.Shortcut = System.Windows.Forms.Shortcut.Ctrl4
		Me.mnExtent4.Text = "4"
		' 
		' mnExtent5
		' 
		Me.mnExtent5.Shortcut = System.Windows.Forms.Shortcut.Ctrl5
		Me.mnExtent5.Text = "5"
		' 
		' mnExtent6
		' 
		Me.mnExtent6.Shortcut = System.Windows.Forms.Shortcut.Ctrl6
		Me.mnExtent6.Text = "6"
		' 
		' mnExtent7
		' 
		Me.mnExtent7.Shortcut = System.Windows.Forms.Shortcut.Ctrl7
		Me.mnExtent7.Text = "7"
		' 
		' mnExtent8
		' 
		Me.mnExtent8.Shortcut = System.Windows.Forms.Shortcut.Ctrl8
		Me.mnExtent8.Text = "8"
		' 
		' mnExtent9
		' 
		Me.mnExtent9.Shortcut = System.Windows.Forms.Shortcut.Ctrl9
		Me.mnExtent9.Text = "9"
		' 
		' mnExtent10
		' 
		Me.mnExtent10.Text = "10"
		' 
		' mnExtent11
		' 
		Me.mnExtent11.Text = "11"
		' 
		' mnExtent12
		' 
		Me.mnExtent12.Text = "12"
		' 
		' mnExtent13
		' 
		Me.mnExtent13.Text = "13"
		' 
		' mnExtent14
		' 
		Me.mnExtent14.Text = "14"
		' 
		' mnExtent15
		' 
		Me.mnExtent15.Text = "15"
		' 
		' mnExtent16
		' 
		Me.mnExtent16.Text = "16"
		' 
		' mnExtent17
		' 
		Me.mnExtent17.Text = "17"
		' 
		' mnExtent18
		' 
		Me.mnExtent18.Text = "18"
		' 
		' mnExtent19
		' 
		Me.mnExtent19.Text = "19"
		' 
		' mnbExtents
		' 
		Me.mnbExtents.Enabled = False
		Me.mnbExtents.ImageIndex = 92
		Me.mnbExtents.Text = "Extents Manager"
		Me.mnbExtents.Visible = False
		' 
		' mnbUndoView
		' 
		Me.mnbUndoView.BeginGroup = True
		Me.mnbUndoView.Enabled = False
		Me.mnbUndoView.ImageIndex = 95
		Me.mnbUndoView.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
		Me.mnbUndoView.Text = "&Undo View"
		' 
		' mnbRedoView
		' 
		Me.mnbRedoView.Enabled = False
		Me.mnbRedoView.ImageIndex = 94
		Me.mnbRedoView.Shortcut = System.Windows.Forms.Shortcut.CtrlY
		Me.mnbRedoView.Text = "Redo Vie&w"
		' 
		' mnbInfo
		' 
		Me.mnbInfo.BeginGroup = True
		Me.mnbInfo.Enabled = False
		Me.mnbInfo.ImageIndex = 10
		Me.mnbInfo.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftI
		Me.mnbInfo.Text = "&Information"
		' 
		' mnbPointer
		' 
		Me.mnbPointer.BeginGroup = True
		Me.mnbPointer.Enabled = False
		Me.mnbPointer.ImageIndex = 11
		Me.mnbPointer.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftD
		Me.mnbPointer.Text = "&Pointer"
		' 
		' mnbZoomIn
		' 
		Me.mnbZoomIn.BeginGroup = True
		Me.mnbZoomIn.Enabled = False
		Me.mnbZoomIn.ImageIndex = 12
		Me.mnbZoomIn.Shortcut = System.Windows.Forms.Shortcut.F3
		Me.mnbZoomIn.Text = "&Zoom In"
		' 
		' mnbZoomOut
		' 
		Me.mnbZoomOut.Enabled = False
		Me.mnbZoomOut.ImageIndex = 13
		Me.mnbZoomOut.Shortcut = System.Windows.Forms.Shortcut.F4
		Me.mnbZoomOut.Text = "Z&oom Out"
		' 
		' mnbMoveMap
		' 
		Me.mnbMoveMap.BeginGroup = True
		Me.mnbMoveMap.Enabled = False
		Me.mnbMoveMap.ImageIndex = 15
		Me.mnbMoveMap.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftM
		Me.mnbMoveMap.Text = "&Move Map"
		' 
		' mnbFull
		' 
		Me.mnbFull.Enabled = False
		Me.mnbFull.ImageIndex = 16
		Me.mnbFull.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		Me.mnbFull.Text = "&Full Extent"
		' 
		' mnbZoombyclick
		' 
		Me.mnbZoombyclick.Enabled = False
		Me.mnbZoombyclick.ImageIndex = 17
		Me.mnbZoombyclick.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
		Me.mnbZoombyclick.Text = "Zoom &by Click"
		' 
		' mnbLegend
		' 
		Me.mnbLegend.BeginGroup = True
		Me.mnbLegend.Checked = True
		Me.mnbLegend.ImageIndex = 18
		Me.mnbLegend.Shortcut = System.Windows.Forms.Shortcut.CtrlG
		Me.mnbLegend.Text = "&Legend"
		' 
		' mnbScale
		' 
		Me.mnbScale.Enabled = False
		Me.mnbScale.ImageIndex = 19
		Me.mnbScale.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
		Me.mnbScale.Text = "&Scale"
		' 
		' mnbMapRefresh
		' 
		Me.mnbMapRefresh.BeginGroup = True
		Me.mnbMapRefresh.ImageIndex = 47
		Me.mnbMapRefresh.Shortcut = System.Windows.Forms.Shortcut.F5
		Me.mnbMapRefresh.Text = "Map &Refresh"
		' 
		' mnbToolbars
		' 
		Me.mnbToolbars.BeginGroup = True
		Me.mnbToolbars.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbStandartT, Me.mnbConnectionT, Me.mnbInsertT, Me.mnbViewT, Me.mnbPrintT, Me.mnbWindowT, Me.mnbAnnotationT, Me.mnbActiveThemeT, Me.mnbHeplT, Me.mnbColorT, Me.mnbStatusBarT, Me.mnbCustomT})
		Me.mnbToolbars.Text = "ToolBars"
		' 
		' mnbStandartT
		' 
		Me.mnbStandartT.Checked = True
		Me.mnbStandartT.Text = "Standart"
		' 
		' mnbConnectionT
		' 
		Me.mnbConnectionT.Checked = True
		Me.mnbConnectionT.Text = "Connection"
		' 
		' mnbInsertT
		' 
		Me.mnbInsertT.Checked = True
		Me.mnbInsertT.Text = "Insert"
		' 
		' mnbViewT
		' 
		Me.mnbViewT.Checked = True
		Me.mnbViewT.Text = "View"
		' 
		' mnbPrintT
		' 
		Me.mnbPrintT.Checked = True
		Me.mnbPrintT.Text = "Print"
		' 
		' mnbWindowT
		' 
		Me.mnbWindowT.Checked = True
		Me.mnbWindowT.Text = "Window"
		' 
		' mnbAnnotationT
		' 
		Me.mnbAnnotationT.Checked = True
		Me.mnbAnnotationT.Text = "Annotation"
		' 
		' mnbActiveThemeT
		' 
		Me.mnbActiveThemeT.Checked = True
		Me.mnbActiveThemeT.Text = "Active Theme"
		' 
		' mnbHeplT
		' 
		Me.mnbHeplT.Checked = True
		Me.mnbHeplT.Text = "Help"
		' 
		' mnbColorT
		' 
		Me.mnbColorT.Checked = True
		Me.mnbColorT.Text = "Colors Palette"
		' 
		' mnbStatusBarT
		' 
		Me.mnbStatusBarT.BeginGroup = True
		Me.mnbStatusBarT.Checked = True
		Me.mnbStatusBarT.Text = "Status Bar"
		' 
		' mnbCustomT
		' 
		Me.mnbCustomT.BeginGroup = True
		Me.mnbCustomT.Text = "Custom..."
		Me.mnbCustomT.Visible = False
		' 
		' mnbInsert
		' 
		Me.mnbInsert.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbMeasure, Me.mnbRadius, Me.mnbClikAnnotation, Me.mnbThemeAnn, Me.mnbResetMeasure, Me.mnbResetRadius, Me.mnbText, Me.mnbCircle, Me.mnbRect, Me.mnbLine, Me.mnbPoint, Me.mnbClearText, Me.mnbClearCircle, Me.mnbClearRect, Me.mnbClearLine, Me.mnbClearPoint, Me.mnbClearAll, Me.mnbApagaText})
		Me.mnbInsert.Text = "A&nnotation"
		' 
		' mnbResetMeasure
		' 
		Me.mnbResetMeasure.BeginGroup = True
		Me.mnbResetMeasure.Enabled = False
		Me.mnbResetMeasure.ImageIndex = 74
		Me.mnbResetMeasure.Text = "R&eset Measure"
		' 
		' mnbResetRadius
		' 
		Me.mnbResetRadius.Enabled = False
		Me.mnbResetRadius.ImageIndex = 75
		Me.mnbResetRadius.Text = "Re&set Radius"
		' 
		' mnbClearText
		' 
		Me.mnbClearText.BeginGroup = True
		Me.mnbClearText.Enabled = False
		Me.mnbClearText.ImageIndex = 71
		Me.mnbClearText.Text = "Clear Te&xt"
		' 
		' mnbClearCircle
		' 
		Me.mnbClearCircle.Enabled = False
		Me.mnbClearCircle.ImageIndex = 73
		Me.mnbClearCircle.Text = "Clear C&ircle"
		' 
		' mnbClearRect
		' 
		Me.mnbClearRect.Enabled = False
		Me.mnbClearRect.ImageIndex = 76
		Me.mnbClearRect.Text = "Clear Rectan&gle"
		' 
		' mnbClearLine
		' 
		Me.mnbClearLine.Enabled = False
		Me.mnbClearLine.ImageIndex = 84
		Me.mnbClearLine.Text = "Clear Li&ne"
		' 
		' mnbClearPoint
		' 
		Me.mnbClearPoint.Enabled = False
		Me.mnbClearPoint.ImageIndex = 72
		Me.mnbClearPoint.Text = "Clear P&oint Text"
		' 
		' mnbClearAll
		' 
		Me.mnbClearAll.BeginGroup = True
		Me.mnbClearAll.Enabled = False
		Me.mnbClearAll.ImageIndex = 27
		Me.mnbClearAll.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftZ
		Me.mnbClearAll.Text = "Clear All"
		' 
		' mnbApagaText
		' 
		Me.mnbApagaText.Text = "Apaga Text"
		Me.mnbApagaText.Visible = False
		' 
		' mnbOptions
		' 
		Me.mnbOptions.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnLanguage, Me.mnbStandard})
		Me.mnbOptions.Text = "&Options"
		' 
		' mnLanguage
		' 
		Me.mnLanguage.ImageIndex = 93
		Me.mnLanguage.Text = "Change Language"
		' 
		' mnbStandard
		' 
		Me.mnbStandard.Text = "Standard"
		Me.mnbStandard.Visible = False
		' 
		' mnbHelp
		' 
		Me.mnbHelp.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.mnbHelpTopics, Me.mnbAbout, Me.mnbPainel})
		Me.mnbHelp.Text = "&Help"
		' 
		' mnbPainel
		' 
		Me.mnbPainel.Shortcut = System.Windows.Forms.Shortcut.ShiftF12
		Me.mnbPainel.Text = "Painel"
		Me.mnbPainel.Visible = False
		' 
		' ToolBarConnection
		' 
		Me.ToolBarConnection.Closable = False
		Me.ToolBarConnection.DockLine = 1
		Me.ToolBarConnection.DockOffset = 1
		Me.ToolBarConnection.Guid = New System.Guid("196bc1bd-b0a6-45fe-9834-be688036934a")
		Me.ToolBarConnection.ImageList = Me.ImageList1
		Me.ToolBarConnection.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btNewConection, Me.btManangerConection})
		Me.ToolBarConnection.Location = New System.Drawing.Point(173, 23)
		Me.ToolBarConnection.Name = "ToolBarConnection"
		Me.ToolBarConnection.Size = New System.Drawing.Size(70, 26)
		Me.ToolBarConnection.TabIndex = 8
		Me.ToolBarConnection.Text = "Connection"
		' 
		' btNewConection
		' 
		Me.btNewConection.BuddyMenu = Me.mnbNewConection
		Me.btNewConection.ImageIndex = 52
		Me.btNewConection.ToolTipText = "New Connection"
		' 
		' btManangerConection
		' 
		Me.btManangerConection.BuddyMenu = Me.mnbManangerConection
		Me.btManangerConection.ImageIndex = 41
		Me.btManangerConection.ToolTipText = "Connection Mananger"
		' 
		' ToolBarWindow
		' 
		Me.ToolBarWindow.Closable = False
		Me.ToolBarWindow.DockLine = 1
		Me.ToolBarWindow.DockOffset = 4
		Me.ToolBarWindow.Guid = New System.Guid("b951c2a3-a28f-4a2d-9609-0f4829da93b4")
		Me.ToolBarWindow.ImageList = Me.ImageList1
		Me.ToolBarWindow.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btCascade, Me.btHorizontal, Me.btVertical, Me.btNewMapWindow, Me.btDataWindow, Me.btClose, Me.btWindowName, Me.btProperties})
		Me.ToolBarWindow.Location = New System.Drawing.Point(799, 23)
		Me.ToolBarWindow.Name = "ToolBarWindow"
		Me.ToolBarWindow.Size = New System.Drawing.Size(222, 26)
		Me.ToolBarWindow.TabIndex = 9
		Me.ToolBarWindow.Text = "Window"
		' 
		' btCascade
		' 
		Me.btCascade.BuddyMenu = Me.mnbCascade
		Me.btCascade.ImageIndex = 37
		Me.btCascade.ToolTipText = "Cascade"
		Me.btCascade.Visible = False
		' 
		' btHorizontal
		' 
		Me.btHorizontal.BuddyMenu = Me.mnbTileHorizon
		Me.btHorizontal.ImageIndex = 61
		Me.btHorizontal.ToolTipText = "Tile Horizontally"
		Me.btHorizontal.Visible = False
		' 
		' btVertical
		' 
		Me.btVertical.BuddyMenu = Me.mnbTileVertical
		Me.btVertical.ImageIndex = 62
		Me.btVertical.ToolTipText = "Tile Vertically"
		Me.btVertical.Visible = False
		' 
		' btNewMapWindow
		' 
		Me.btNewMapWindow.BeginGroup = True
		Me.btNewMapWindow.BuddyMenu = Me.mnbNewMapWindow
		Me.btNewMapWindow.ImageIndex = 53
		Me.btNewMapWindow.ToolTipText = "New Map Window"
		' 
		' btDataWindow
		' 
		Me.btDataWindow.BuddyMenu = Me.mnbDataWindow
		Me.btDataWindow.ImageIndex = 88
		Me.btDataWindow.ToolTipText = "New Data Window"
		' 
		' btClose
		' 
		Me.btClose.BuddyMenu = Me.mnbClose
		Me.btClose.ImageIndex = 38
		Me.btClose.ToolTipText = "Close Window"
		Me.btClose.Visible = False
		' 
		' btWindowName
		' 
		Me.btWindowName.BeginGroup = True
		Me.btWindowName.BuddyMenu = Me.mnbWindowname
		Me.btWindowName.ImageIndex = 63
		Me.btWindowName.ToolTipText = "Window Name"
		' 
		' btProperties
		' 
		Me.btProperties.BuddyMenu = Me.mnbProperties
		Me.btProperties.ImageIndex = 57
		Me.btProperties.ToolTipText = "Properties"
		' 
		' toolbarview
		' 
		Me.toolbarview.Closable = False
		Me.toolbarview.DockLine = 1
		Me.toolbarview.DockOffset = 3
		Me.toolbarview.Guid = New System.Guid("3ae3b39f-6580-4cca-ad59-29426d8db1be")
		Me.toolbarview.ImageList = Me.ImageList1
		Me.toolbarview.Items.AddRange(New TD.SandBar.ToolbarItemBase() { Me.btSaveExtent, Me.btExtents, Me.btUndo, Me.btRedo, Me.btInfo, Me.btPointer, Me.btZoomIn, Me.btZoomOut, Me.btMoveMap, Me.btFull, Me.btZoombyClick, Me.btLegend, Me.btScale, Me.brMapRefresh})
		Me.toolbarview.Location = New System.Drawing.Point(409, 23)
		Me.toolbarview.Name = "toolbarview"
		Me.toolbarview.Size = New System.Drawing.Size(388, 26)
		Me.toolbarview.TabIndex = 4
		Me.toolbarview.Text = "View"
		' 
		' btSaveExtent
		' 
		Me.btSaveExtent.BuddyMenu = Me.mnSaveExtent
		Me.btSaveExtent.Enabled = False
		Me.btSaveExtent.ImageIndex = 90
		Me.btSaveExtent.ToolTipText = "Save Extent"
		' 
		' btExtents
		' 
		Me.btExtents.BuddyMenu = Me.mnbExtents
		Me.btExtents.Enabled = False
		Me.btExtents.ImageIndex = 92
		Me.btExtents.ToolTipText = "Extents Manager"
		Me.btExtents.Visible = False
		' 
		' btUndo
		' 
		Me.btUndo.BeginGroup = True
		Me.btUndo.BuddyMenu = Me.mnbUndoView
		Me.btUndo.Enabled = False
		Me.btUndo.ImageIndex = 95
		Me.btUndo.ToolTipText = "Undo View"
		' 
		' btRedo
		' 
		Me.btRedo.BuddyMenu = Me.mnbRedoView
		Me.btRedo.Enabled = False
		Me.btRedo.ImageIndex = 94
		Me.btRedo.ToolTipText = "Redo View"
		' 
		' btInfo
		' 
		Me.btInfo.BeginGroup = True
		Me.btInfo.BuddyMenu = Me.mnbInfo
		Me.btInfo.Enabled = False
		Me.btInfo.ImageIndex = 10
		Me.btInfo.ToolTipText = "Information"
		' 
		' btPointer
		' 
		Me.btPointer.BeginGroup = True
		Me.btPointer.BuddyMenu = Me.mnbPointer
		Me.btPointer.Enabled = False
		Me.btPointer.ImageIndex = 11
		Me.btPointer.ToolTipText = "Pointer"
		' 
		' btZoomIn
		' 
		Me.btZoomIn.BeginGroup = True
		Me.btZoomIn.BuddyMenu = Me.mnbZoomIn
		Me.btZoomIn.Enabled = False
		Me.btZoomIn.ImageIndex = 12
		Me.btZoomIn.ItemImportance = TD.SandBar.ItemImportance.Highest
		Me.btZoomIn.ToolTipText = "Zoom In"
		' 
		' btZoomOut
		' 
		Me.btZoomOut.BuddyMenu = Me.mnbZoomOut
		Me.btZoomOut.Enabled = False
		Me.btZoomOut.ImageIndex = 13
		Me.btZoomOut.ToolTipText = "Zoom Out"
		' 
		' btMoveMap
		' 
		Me.btMoveMap.BeginGroup = True
		Me.btMoveMap.BuddyMenu = Me.mnbMoveMap
		Me.btMoveMap.Enabled = False
		Me.btMoveMap.ImageIndex = 15
		Me.btMoveMap.ToolTipText = "Move Map"
		' 
		' btFull
		' 
		Me.btFull.BuddyMenu = Me.mnbFull
		Me.btFull.Enabled = False
		Me.btFull.ImageIndex = 16
		Me.btFull.ToolTipText = "Full Extent"
		' 
		' btZoombyClick
		' 
		Me.btZoombyClick.BuddyMenu = Me.mnbZoombyclick
		Me.btZoombyClick.Enabled = False
		Me.btZoombyClick.ImageIndex = 17
		Me.btZoombyClick.ToolTipText = "Zoom by Click"
		' 
		' btLegend
		' 
		Me.btLegend.BeginGroup = True
		Me.btLegend.BuddyMenu = Me.mnbLegend
		Me.btLegend.Checked = True
		Me.btLegend.ImageIndex = 18
		Me.btLegend.ToolTipText = "Legend"
		' 
		' btScale
		' 
		Me.btScale.BuddyMenu = Me.mnbScale
		Me.btScale.Enabled = False
		Me.btScale.ImageIndex = 19
		Me.btScale.ToolTipText = "Scale"
		' 
		' brMapRefresh
		' 
		Me.brMapRefresh.BuddyMenu = Me.mnbMapRefresh
		Me.brMapRefresh.ImageIndex = 47
		Me.brMapRefresh.ToolTipText = "Map Refresh"
		' 
		' dlgSalvarImagem
		' 
		Me.dlgSalvarImagem.DefaultExt = "BMP"
		Me.dlgSalvarImagem.FileName = "Privilia"
		Me.dlgSalvarImagem.Filter = "Bitmap (*.BMP)|*.BMP|EMF (*.EMF)|*.EMF"
		Me.dlgSalvarImagem.RestoreDirectory = True
		Me.dlgSalvarImagem.Title = "Export Map"
		Me.dlgSalvarImagem.ValidateNames = False
		' 
		' PreviewPrint
		' 
		Me.PreviewPrint.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PreviewPrint.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PreviewPrint.ClientSize = New System.Drawing.Size(400, 300)
		Me.PreviewPrint.Enabled = True
		Me.PreviewPrint.Icon = CType(resources.GetObject("PreviewPrint.Icon"), System.Drawing.Icon)
		Me.PreviewPrint.Location = New System.Drawing.Point(132, 174)
		Me.PreviewPrint.MinimumSize = New System.Drawing.Size(375, 250)
		Me.PreviewPrint.Name = "PreviewPrint"
		Me.hp.SetShowHelp(Me.PreviewPrint, True)
		Me.PreviewPrint.TransparencyKey = System.Drawing.Color.Empty
		Me.PreviewPrint.Visible = False
		' 
		' dlgOpenGeoWorkspace
		' 
		Me.dlgOpenGeoWorkspace.DefaultExt = "gmp"
		Me.dlgOpenGeoWorkspace.Filter = "Privilia File|*.gmp"
		Me.dlgOpenGeoWorkspace.Title = "Open Workspace"
		' 
		' dlgSaveGeoWorkspace
		' 
		Me.dlgSaveGeoWorkspace.DefaultExt = "gmp"
		Me.dlgSaveGeoWorkspace.Filter = "EvtaRa File|*.gmp"
		Me.dlgSaveGeoWorkspace.Title = "Save Workspace As"
		' 
		' MenuButtonItem3
		' 
		Me.MenuButtonItem3.ImageIndex = 9
		Me.MenuButtonItem3.Text = "New Conection "
		' 
		' hp
		' 
		Me.hp.HelpNamespace = "Help\Help.HLP"
		' 
		' frmPrincipal
		' 
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1028, 550)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.leftSandBarDock)
		Me.Controls.Add(Me.rightSandBarDock)
		Me.Controls.Add(Me.bottomSandBarDock)
		Me.Controls.Add(Me.topSandBarDock)
		Me.HelpButton = True
		Me.hp.SetHelpKeyword(Me, "Banana")
		Me.hp.SetHelpString(Me, "Jamelão")
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Name = "frmPrincipal"
		Me.hp.SetShowHelp(Me, True)
		Me.Text = "EvtaRa - New Workspace"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpMapa, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sbpTema, System.ComponentModel.ISupportInitialize).EndInit()
		Me.bottomSandBarDock.ResumeLayout(False)
		Me.leftSandBarDock.ResumeLayout(False)
		Me.rightSandBarDock.ResumeLayout(False)
		Me.topSandBarDock.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
End Class
