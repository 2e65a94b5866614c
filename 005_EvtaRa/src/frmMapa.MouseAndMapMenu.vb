' Handles mouse input and the menu commands of the map form. A right click on the map opens the
' context menu, and a pan release shifts the extent by the distance from the press point kept in
' posInicialPan. The scale bar and legend are moved by showing a second control, dragging it
' within the map, and copying its location back on release. These drags share the fields
' pontodown, pontorelativodown, topleftdown and relacao, so MouseDown must fill them before
' MouseMove uses them. Menu items pick the mode in strMapaAcao, toggle the legend and scale,
' export, print, step back through stored zoom extents, and clear drawings.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class frmMapa
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs on every button release over the map. A right release shows the context menu unless
	''' MenuLegenda is set, and a release in PAN mode applies the pan. Other modes do nothing here.
	''' </summary>
	Private Sub Map1_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT2._DMapEvents_MouseUpEvent) Handles Map1.MouseUpEvent
        Dim pos As Point

        Dim Rect As MapObjectsLT2.Rectangle
        Dim old As MapObjectsLT2.Point

        ' pos is in Map1 pixels, which is the frame ContextMenuBar.Show expects when Map1 is
        ' passed as the owner control.
        pos.X = eventArgs.x
        pos.y = eventArgs.y

        If (eventArgs.button) = &H2 Then 'Direito
            ' MenuLegenda is cleared rather than left set, so it suppresses one right-click menu
            ' only and the next right click shows the menu again.
            If Not MenuLegenda Then
                ContextMenuBar.Show(Map1, pos)
            Else
                MenuLegenda = False
            End If
        ElseIf strMapaAcao = "PAN" Then 'Move
            Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moPan
            Dim deltax As Single
            Dim deltay As Single

            ' The release point is turned into map units so it can be compared with posInicialPan,
            ' which is also a map point.
            old = Map1.ToMapPoint(eventArgs.x, eventArgs.y)

            ' For example, a press at map x 100 and a release at x 130 give deltax 30.
            deltax = old.X - posInicialPan.X
            deltay = old.y - posInicialPan.y

	        ' Left and Right both lose deltax, and Top and Bottom both lose deltay. This keeps the
	        ' width and height of the view and moves the spot under the press point to the release
	        ' point. With deltax 30, an extent from 0 to 500 becomes -30 to 470.
	        Rect = Map1.Extent
	        Rect.Top = Rect.Top - deltay
	        Rect.Bottom = Rect.Bottom - deltay
	        Rect.Left = Rect.Left - deltax
	        Rect.Right = Rect.Right - deltax

            ' Nothing on the map changes until the edited rectangle is assigned back to Extent.
            Map1.Extent = Rect
            ' Marks the workspace as changed and enables the main form's save command. The menu
            ' handlers below do the same after any change the workspace keeps.
            mdlGlobal.Arquivo.salvarsimnao = True
            frmPrincipal.mnbSaveWorkspace.Enabled = True
        End If
        'FIM DAS ACOES DO MOUSE
    End Sub
    ''' <summary>
    ''' Starts a scale bar drag. PanelMove is dragged in place of the real panel, which stays put; the
    ''' position is copied back on release. The panel stays shown while dragged for this platform:
    ''' under X a hidden control loses the pointer grab.
    ''' </summary>
    Private Sub Panelscala_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelEscala.MouseDown
        ' Makes this map form the active form before the drag begins.
        Me.Activate()
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' pontodown is the grab point inside the panel, and pontorelativodown is the same
            ' point in the panel's parent coordinates. For a panel at (40,300) grabbed at (10,5),
            ' pontorelativodown is (50,305) and relacao is (10,5), the grab offset that MouseMove
            ' subtracts again.
            pontodown.X = e.X
            pontodown.y = e.Y
            pontorelativodown.X = PanelEscala.Left + e.X
            pontorelativodown.y = PanelEscala.Top + e.Y
            topleftdown.X = PanelEscala.Left
            topleftdown.y = PanelEscala.Top

            relacao.X = pontorelativodown.X - topleftdown.X
            relacao.y = pontorelativodown.y - topleftdown.y
        End If

        ' The panel shows the default cursor while dragging. MouseUp puts back SizeAll, the cursor
        ' that marks the panel as movable.
        PanelEscala.Cursor = Cursors.[Default]

		' PanelMove starts exactly over the panel. A press without a move therefore leaves the
		' panel where it was when MouseUp copies the location back.
		PanelMove.Location = PanelEscala.Location

		PanelMove.Visible = True
    End Sub
    ''' <summary>
    ''' This handler does not check the button, so any release copies PanelMove's location. After a
    ''' right press, MouseDown has only set PanelMove to the panel's own location, so the panel does
    ''' not move.
    ''' </summary>
    Private Sub Panelscala_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelEscala.MouseUp
        PanelMove.Visible = False
		PanelEscala.Visible = True
        PanelEscala.Cursor = Cursors.SizeAll
		PanelEscala.Location = PanelMove.Location
    End Sub
    ''' <summary>
    ''' The panel stays in place, with the mouse capture from MouseDown, while PanelMove is
    ''' dragged. e is therefore relative to the panel's unmoved position.
    ''' </summary>
    Private Sub Panelscala_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelEscala.MouseMove
        ' Only a move with the left button held moves PanelMove. Moves with no button pressed are
        ' ignored.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            pontoup.X = e.X
            pontoup.y = e.Y

            'pontoup.x recebe movimento do mouse 'pontodown.x ponto inicial do mouse 'pontorelativodown ponto inicial em relacao a tela
            If pontoup.X < 0 Then
                ' The three branches store the absolute distance between the current and the
                ' pressed pointer x. The branch for a negative x gives the same value as the
                ' branch after it.
                diferenca.X = pontodown.X - pontoup.X
            ElseIf pontoup.X < pontodown.X Then
                diferenca.X = pontodown.X - pontoup.X
            Else
                diferenca.X = pontoup.X - pontodown.X
            End If

            If pontoup.y < 0 Then
                diferenca.y = pontodown.y - pontoup.y
            ElseIf pontoup.y < pontodown.y Then
                diferenca.y = pontodown.y - pontoup.y
            Else
                diferenca.y = pontoup.y - pontodown.y
            End If

            ' Adding or subtracting the absolute distance by direction gives pontorelativodown
            ' plus (pontoup minus pontodown). The new top-left is the panel's Left plus pontoup
            ' minus pontodown. With Left 40, a press at 10 and a pointer at 25, topleftup.X is 55.
            ' With a pointer at -5, it is 25.
            If pontoup.X >= pontodown.X Then 'movimento para direita da tela e o movimento para baixo da tela
                pontorelativoup.X = pontorelativodown.X + diferenca.X
            Else
                pontorelativoup.X = pontorelativodown.X - diferenca.X
            End If

            If pontoup.y >= pontodown.y Then
                pontorelativoup.y = pontorelativodown.y + diferenca.y
            Else
                pontorelativoup.y = pontorelativodown.y - diferenca.y
            End If

            topleftup.X = pontorelativoup.X - relacao.X
            topleftup.y = pontorelativoup.y - relacao.y

            Dim margemright As Integer
            Dim margembottom As Integer

            ' The right and bottom limits keep a 5-pixel gap from Map1's far edges. A
            ' 200-pixel-wide panel on an 800-pixel map can reach at most left 595.
            margemright = (Map1.Width) - (PanelEscala.Width + 5)
            margembottom = (Map1.Height) - (PanelEscala.Height + 5)

            If (topleftup.X) > (margemright) Then
                topleftup.X = (margemright)
            End If

            If (topleftup.y) > (margembottom) Then
                topleftup.y = (margembottom)
            End If

            ' The zero limits are checked after the far limits. If the panel is larger than the
            ' map, it ends at 0 rather than at a negative margin.
            If (topleftup.X) < (0) Then
                topleftup.X = 0
            End If

            If (topleftup.y) < (0) Then
                topleftup.y = 0
            End If

            PanelMove.Location = topleftup
        End If

    End Sub
    ''' <summary>
    ''' Also called by the LabelLegenda handlers, so pressing the legend caption starts the same
    ''' drag. Only the left button starts a drag.
    ''' </summary>
    Public Sub Legenda1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Legenda1.MouseDown
        Me.Activate()
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Legenda2 is given the same index as Legenda1, so the dragged copy is set up from the
            ' same legend.
            Legenda2.indice = Legenda1.indice

            ' The grab-point arithmetic is the same as for the scale panel. relacao ends up equal
            ' to the press point inside the control.
            pontodown.X = e.X
            pontodown.y = e.Y

            pontorelativodown.X = Legenda1.Left + e.X
            pontorelativodown.y = Legenda1.Top + e.Y

            topleftdown.X = Legenda1.Left
            topleftdown.y = Legenda1.Top

            relacao.X = pontorelativodown.X - topleftdown.X
            relacao.y = pontorelativodown.y - topleftdown.y

            Legenda1.Cursor = Cursors.[Default]
		    LabelLegenda.Cursor = Cursors.[Default]

		    ' The copy takes Legenda1's width and position, and LabelMoveLegend takes the
		    ' caption's position, so the drag starts without a visible jump.
		    Legenda2.Width = Legenda1.Width
		    Legenda2.Location = Legenda1.Location
		    LabelMoveLegend.Location = LabelLegenda.Location

            ' Legenda1 and LabelLegenda stay shown while Legenda2 is dragged, for this platform:
            ' under X a hidden control loses the pointer grab.
            Legenda2.vindoarrastar = True
            ' vindoarrastar is set to True before iniciar2 is called on the copy. The legend menu
            ' handler sets the same flag around showing Legenda1.
            Legenda2.iniciar2()

		    Legenda2.Visible = True
		    LabelMoveLegend.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Uses the same position arithmetic as the scale panel's MouseMove. It moves Legenda2 and
    ''' LabelMoveLegend, so e stays relative to the unmoved Legenda1.
    ''' </summary>
    Public Sub Legenda1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Legenda1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then

            pontoup.X = e.X
            pontoup.y = e.Y

            'pontoup.x recebe movimento do mouse 'pontodown.x ponto inicial do mouse 'pontorelativodown ponto inicial em relacao a tela
            If pontoup.X < 0 Then
                diferenca.X = pontodown.X - pontoup.X
            ElseIf pontoup.X < pontodown.X Then
                diferenca.X = pontodown.X - pontoup.X
            Else
                diferenca.X = pontoup.X - pontodown.X
            End If

            If pontoup.y < 0 Then
                diferenca.y = pontodown.y - pontoup.y
            ElseIf pontoup.y < pontodown.y Then
                diferenca.y = pontodown.y - pontoup.y
            Else
                diferenca.y = pontoup.y - pontodown.y
            End If

            If pontoup.X >= pontodown.X Then 'movimento para direita da tela e o movimento para baixo da tela
                pontorelativoup.X = pontorelativodown.X + diferenca.X
            Else
                pontorelativoup.X = pontorelativodown.X - diferenca.X
            End If

            If pontoup.y >= pontodown.y Then
                pontorelativoup.y = pontorelativodown.y + diferenca.y
            Else
                pontorelativoup.y = pontorelativodown.y - diferenca.y
            End If

            topleftup.X = pontorelativoup.X - relacao.X
            topleftup.y = pontorelativoup.y - relacao.y

            Dim margemright As Integer
            Dim margembottom As Integer

            ' Unlike the scale panel, there is no 5-pixel gap: the legend may touch Map1's right
            ' and bottom edges exactly.
            margemright = (Map1.Width) - (Legenda1.Width)
            margembottom = (Map1.Height) - (Legenda1.Height)

            If (topleftup.X) > (margemright) Then
                topleftup.X = (margemright)
            End If

            If (topleftup.y) > (margembottom) Then
                topleftup.y = (margembottom)
            End If

            If (topleftup.X) < (0) Then
                topleftup.X = 0
            End If

            If (topleftup.y) < (0) Then
                topleftup.y = 0
            End If

		    ' The caption copy is placed at the same top-left as the legend copy. On release,
		    ' LabelLegenda therefore lands at the legend's corner, not at its earlier offset from
		    ' the legend.
		    Legenda2.Location = topleftup

		    LabelMoveLegend.Location = topleftup
        End If
	End Sub
    ''' <summary>
    ''' Only a left release ends the legend drag. It copies the dragged positions back, hides the
    ''' copies, runs iniciar2 again on Legenda1 and shows the real controls.
    ''' </summary>
    Public Sub Legenda1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Legenda1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then

            Legenda1.Cursor = Cursors.SizeAll
		    LabelLegenda.Cursor = Cursors.SizeAll

		    Legenda1.Location = Legenda2.Location
		    LabelLegenda.Location = LabelMoveLegend.Location

		    Legenda2.Visible = False
		    LabelMoveLegend.Visible = False

            Legenda1.iniciar2()

		    Legenda1.Visible = True
		    LabelLegenda.Visible = True
        End If

		'MENUS
	End Sub
    ''' <summary>
    ''' The caption forwards its mouse events to the legend handlers, so the legend and its caption
    ''' behave as one draggable item.
    ''' </summary>
    Private Sub LabelLegenda_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelLegenda.MouseDown
        Call Legenda1_MouseDown(sender, e)
    End Sub
    Private Sub LabelLegenda_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelLegenda.MouseMove
        Call Legenda1_MouseMove(sender, e)
    End Sub
    Private Sub LabelLegenda_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelLegenda.MouseUp
        Call Legenda1_MouseUp(sender, e)
    End Sub
    ''' <summary>
    ''' A new map from this menu is handled by the main form's new workspace command.
    ''' </summary>
    Private Sub mnNewMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnNewMap.Activate
        'FAZ AS VEZES DE NEW.CLICK
        frmPrincipal.mnbNewWorkspace_Activate(sender, e)
    End Sub
    Private Sub mnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopy.Activate
        ' Exports the current map view to the clipboard as EMF. No file path is given because the
        ' target is the clipboard.
        Map1.ExportMap(MapObjectsLT2.ExportMapConstants.moExportClipboardEMF, "", 1)
	End Sub
	
    ''' <summary>
    ''' FilterIndex is 1-based and follows the order of the filter string: 1 saves a BMP and 2 saves
    ''' an EMF. Cancelling the dialog exports nothing.
    ''' </summary>
    Public Sub mnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExport.Activate

		Dim local As String
		dlgSalvarImagem.Filter = "Bitmap (*.bmp)|*.bmp|" & _
								 "EMF (*.emf)|*.emf"
		If dlgSalvarImagem.ShowDialog() = DialogResult.OK Then
			local = dlgSalvarImagem.FileName
			If dlgSalvarImagem.FilterIndex = 1 Then

				Map1.ExportMap(MapObjectsLT2.ExportMapConstants.moExportBMP, local, 1)
			ElseIf dlgSalvarImagem.FilterIndex = 2 Then

				Map1.ExportMap(MapObjectsLT2.ExportMapConstants.moExportEMF, local, 1)

			End If
		End If
		
	End Sub

    Public Sub mnPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrintSetup.Activate
        ' Printing margins are in hundredths of an inch, so each margin is set to one inch before
        ' the dialog opens. The settings reach PrintDocument1 only when the dialog returns OK.
        PrintSetup.PageSettings.Margins.Left = 100
        PrintSetup.PageSettings.Margins.Right = 100
        PrintSetup.PageSettings.Margins.Top = 100
        PrintSetup.PageSettings.Margins.Bottom = 100

        Dim showset As Integer

        showset = PrintSetup.ShowDialog

        If showset = DialogResult.OK Then
            PrintDocument1.DefaultPageSettings = PrintSetup.PageSettings
        End If

    End Sub

    ''' <summary>
    ''' Captures the form as it appears on screen and stores the image in Print_Form before showing
    ''' the preview dialog.
    ''' </summary>
    Public Sub mnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrintPreview.Activate

        ' Pending paint messages are processed before and after Refresh. This lets the screen show
        ' the current map before its pixels are copied.
        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()
        Dim gr As Graphics = Me.CreateGraphics

        Dim dest As IntPtr

        Dim src As IntPtr
        'create a new 32bit bitmap
        Dim printimage As New Bitmap(Me.Width, Me.Height, gr)

        Dim dc As Graphics = Graphics.FromImage(printimage)

        'get device context for the bitmap
        dest = gr.GetHdc()
        ' While src is out, dc can't draw, so the form's client area is copied from the screen
        ' through a second Graphics on the bitmap.
        src = dc.GetHdc()

        'draw the form's image to the bitmap
        Using shot As Graphics = Graphics.FromImage(printimage)
            ' CopyFromScreen reads screen pixels from the client area's top-left. The bitmap is
            ' sized to the whole form, but only the client rectangle is filled, and any window
            ' covering the form is copied too.
            shot.CopyFromScreen(Me.PointToScreen(New System.Drawing.Point(0, 0)), New System.Drawing.Point(0, 0), Me.ClientRectangle.Size)
        End Using

        ' Print_Form receives a clone because printimage is disposed a few lines later.
        Print_Form = printimage.Clone

        'free the dc
        gr.ReleaseHdc(dest)
        dc.ReleaseHdc(src)
        gr.Dispose()
        dc.Dispose()
        printimage.Dispose()
        PreviewPrint.Icon = Me.Icon
        PreviewPrint.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes the same screen capture into Print_Form as the preview, then prints PrintDocument1
    ''' only if the print dialog returns OK.
    ''' </summary>
    Public Sub mnPrintMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrintMap.Activate
        Dim vazio As Integer

        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()
        Dim gr As Graphics = Me.CreateGraphics

        Dim dest As IntPtr

        Dim src As IntPtr
        'create a new 32bit bitmap
        Dim printimage As New Bitmap(Me.Width, Me.Height, gr)

        Dim dc As Graphics = Graphics.FromImage(printimage)

        'get device context for the bitmap
        dest = gr.GetHdc()
        src = dc.GetHdc()

        'draw the form's image to the bitmap
        Using shot As Graphics = Graphics.FromImage(printimage)
            shot.CopyFromScreen(Me.PointToScreen(New System.Drawing.Point(0, 0)), New System.Drawing.Point(0, 0), Me.ClientRectangle.Size)
        End Using

        Print_Form = printimage.Clone

        'free the dc
        gr.ReleaseHdc(dest)
        dc.ReleaseHdc(src)
        gr.Dispose()
        dc.Dispose()
        printimage.Dispose()

        vazio = PrintDialog1.ShowDialog

        If vazio = DialogResult.OK Then
            PrintDocument1.Print()
        End If


    End Sub

    ''' <summary>
    ''' Prints the map through Map1.PrintMap instead of the screen capture. The WScript.Network COM
    ''' object is used to make the printer picked in frmPrint the system default during the print.
    ''' </summary>
    Public Sub mnPrintVetorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrintVetorial.Activate

		Dim frmprintvetorial As frmPrint
		frmprintvetorial = New frmPrint
        Dim oldprint As String
        Dim novoprint

        novoprint = CreateObject("WScript.Network")

        frmprintvetorial.ShowDialog()

		If frmprintvetorial.OK Then

            If frmprintvetorial.lsbPrinter.SelectedIndex <> -1 Then
                ' A new PrinterSettings starts with the current default printer's name, which is
                ' kept in oldprint before the default is switched.
                With New System.Drawing.Printing.PrinterSettings
                    oldprint = .PrinterName
                    .PrinterName = frmprintvetorial.lsbPrinter.SelectedItem
                    novoprint.SetDefaultPrinter(.PrinterName)
                End With
            End If

            ' When print to file is checked, the path from tbFile is passed to PrintMap. Otherwise
            ' an empty path is passed.
            If frmprintvetorial.cbPrinttoFile.Checked Then
                Map1.PrintMap(Me.Text, frmprintvetorial.tbFile.Text, frmprintvetorial.RadioButton1.Checked)
            Else
                Map1.PrintMap(Me.Text, "", frmprintvetorial.RadioButton1.Checked)
            End If

            ' If no printer was picked, oldprint stays Nothing. Nothing compares equal to an empty
            ' string in Visual Basic, so the default printer is left unchanged.
            If oldprint <> "" Then novoprint.SetDefaultPrinter(oldprint)

            novoprint = Nothing
        End If

    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub mnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExit.Activate
        End
    End Sub

	Private Sub mnAddLayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddLayer.Activate		
		Call mnAddLayerCC_Click(sender, e)
	End Sub

	Private Sub mnRemoveLayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRemoveLayer.Activate
		Call mnRemoveLayerCC_Click(sender, e)
	End Sub
		
	''' <summary>
	''' Opens the map properties dialog with the map background and scale colours of the form at
	''' index indice in mdlGlobal.frmMapa. On OK, the chosen scale colour goes to both scale
	''' controls and to both PanelEscala and PanelMove, so the drag copy looks like the panel.
	''' </summary>
	Public Sub mnMapProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPropertiesCC.Activate
        Dim frmProp As frmMapaProp
        frmProp = New frmMapaProp

        frmProp.indice = indice
        frmProp.PictureBox1.BackColor = mdlGlobal.frmMapa(indice).Map1.BackColor
        frmProp.PictureBox2.BackColor = mdlGlobal.frmMapa(indice).Escala.CtlBackColor

        frmProp.ShowDialog()
		
        If frmProp.ok Then
            mdlGlobal.frmMapa(indice).Map1.BackColor = frmProp.PictureBox1.BackColor
            mdlGlobal.frmMapa(indice).Escala.CtlBackColor = frmProp.PictureBox2.BackColor
            mdlGlobal.frmMapa(indice).Escala2.CtlBackColor = frmProp.PictureBox2.BackColor
            mdlGlobal.frmMapa(indice).PanelEscala.BackColor = frmProp.PictureBox2.BackColor
            mdlGlobal.frmMapa(indice).PanelMove.BackColor = frmProp.PictureBox2.BackColor
            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()

            mdlGlobal.Arquivo.salvarsimnao = True
            frmPrincipal.mnbSaveWorkspace.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Toggles the legend and its caption together, and keeps three check marks in step: this
    ''' form's menu, the main form's menu and the context menu item. Either branch marks the
    ''' workspace as changed.
    ''' </summary>
    Public Sub mnLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLegend.Activate

        If Legenda1.Visible Then
            LabelLegenda.Visible = False
            Legenda1.Visible = False
            frmPrincipal.mnbLegend.Checked = False
            mnLegend.Checked = False
            mnLegendCC.Checked = False
        Else
            LabelLegenda.Visible = True
            ' vindoarrastar is True only while Legenda1 is being shown, then set back to False.
            Legenda1.vindoarrastar = True 'para setar as propriedades da legenda
            Legenda1.Visible = True
            Legenda1.vindoarrastar = False
            mnLegend.Checked = True
            frmPrincipal.mnbLegend.Checked = True
            mnLegendCC.Checked = True
            Legenda1.indice = indice
            Legenda1.iniciar2()
        End If

        mdlGlobal.Arquivo.salvarsimnao = True
        frmPrincipal.mnbSaveWorkspace.Enabled = True
    End Sub

    ''' <summary>
    ''' Toggles the scale panel and keeps the same three check marks in step as the legend toggle.
    ''' </summary>
    Public Sub mnScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScale.Activate
        If PanelEscala.Visible Then
            PanelEscala.Visible = False
            mnScale.Checked = False
            frmPrincipal.mnbScale.Checked = False
            mnScaleCC.Checked = False
        Else
            PanelEscala.Visible = True
            frmPrincipal.mnbScale.Checked = True
            mnScale.Checked = True
            mnScaleCC.Checked = True
        End If
        mdlGlobal.Arquivo.salvarsimnao = True
        frmPrincipal.mnbSaveWorkspace.Enabled = True

    End Sub

    ''' <summary>
    ''' The mode-picking items below only set the map cursor and the strMapaAcao string. The other
    ''' mouse handlers of this form read that string, as the PAN test in Map1_MouseUpEvent does.
    ''' </summary>
    Public Sub mnInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnInformation.Activate

        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moIdentify
		strMapaAcao = "INFO"
		
	End Sub

    Public Sub mnPointer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPointer.Activate

        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moArrow
        strMapaAcao = "POINTER"
		
	End Sub

    Public Sub mnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomIn.Activate

        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moZoomIn
		strMapaAcao = "ZOOM IN"
		
	End Sub

    Public Sub mnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomOut.Activate

        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moZoomOut
		strMapaAcao = "ZOOM OUT"
		
	End Sub

    Public Sub mnMoveMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMoveMap.Activate

        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moPan

		strMapaAcao = "PAN"
        
		
	End Sub

    ''' <summary>
    ''' Sets the view to the union of the visible layers' rectangles in ptema. Redoview runs first.
    ''' </summary>
    Public Sub mnFullExtent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnFullExtent.Activate
		
		'REFAZ ZOOM IN E ZOOM OUT NECESSÁRIOS PARA SE VOLTAR À POSIÇÃO DEFAULT
		Redoview()
        'COLOCA NA TELA A EXTENSÃO DE TODOS TEMAS
        Dim quantum As Integer = Map1.Layers.Count
        Dim contadorer As Integer
        Dim ext As MapObjectsLT2.Rectangle = New MapObjectsLT2.RectangleClass
        ' The first loop finds the first visible entry to seed ext. An entry with no pTema is an
        ' image, so visibility is read from pImagem; otherwise it is read from pTema.
        Do While contadorer < quantum
            If ptema(contadorer).pTema Is Nothing Then
                If ptema(contadorer).pImagem.Visible() Then
                    ext.Top = ptema(contadorer).Rectangle.Top
                    ext.Bottom = ptema(contadorer).Rectangle.Bottom
                    ext.Left = ptema(contadorer).Rectangle.Left
                    ext.Right = ptema(contadorer).Rectangle.Right
                    Exit Do
                End If
            Else
                If ptema(contadorer).pTema.Visible() Then
                    ext.Top = ptema(contadorer).Rectangle.Top
                    ext.Bottom = ptema(contadorer).Rectangle.Bottom
                    ext.Left = ptema(contadorer).Rectangle.Left
                    ext.Right = ptema(contadorer).Rectangle.Right
                    Exit Do
                End If
            End If
            contadorer = contadorer + 1
        Loop
        ' Skips the entry that seeded ext, so the second loop only widens the rectangle with the
        ' entries after it.
        contadorer = contadorer + 1

        Do While contadorer < quantum
            ' Visibility here is read from Map1.Layers in reverse order: ptema entry i is matched
            ' with layer Count-1-i.
            If Map1.Layers.Item(quantum - 1 - contadorer).Visible = True Then
                ' A larger Top and a smaller Bottom widen the box, so Top is the greater y. A
                ' layer from 0 to 10 and one from 5 to 15 give Top 15 and Bottom 0.
                If ptema(contadorer).Rectangle.Top > ext.Top Then
                    ext.Top = ptema(contadorer).Rectangle.Top
                End If
                If ptema(contadorer).Rectangle.Bottom < ext.Bottom Then
                    ext.Bottom = ptema(contadorer).Rectangle.Bottom
                End If
                If ptema(contadorer).Rectangle.Left < ext.Left Then
                    ext.Left = ptema(contadorer).Rectangle.Left
                End If
                If ptema(contadorer).Rectangle.Right > ext.Right Then
                    ext.Right = ptema(contadorer).Rectangle.Right
                End If
            End If
            contadorer = contadorer + 1
        Loop

        If ext IsNot Nothing Then
            Map1.Extent = ext
            mdlGlobal.Arquivo.salvarsimnao = True
            frmPrincipal.mnbSaveWorkspace.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Click-zoom mode keeps the arrow cursor instead of a zoom cursor.
    ''' </summary>
    Public Sub mnZoomByClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomByClick.Activate
        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moArrow
        strMapaAcao = "ZOOM CLICK"
    End Sub

    'Desfazer
    Public Sub mnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnUndo.Activate

        Dim contadorer As Integer = 0
        Dim contador As Integer
        Dim quantum As Integer

        ' quantum becomes the number of filled slots before the first empty one, or 10 when all
        ' ten slots are filled.
        While contadorer < 10
            If ZoomRedo(contadorer) Is Nothing Then
                quantum = contadorer
                Exit While
            End If
            quantum = 10
            contadorer = contadorer + 1
        End While

        ' At position 0 the first extent is used again. At the end of the list, Redoview runs and
        ' the position drops by two; elsewhere it drops by one. With 4 extents and contazoomredo
        ' at 4, slot 2 is shown. With contazoomredo at 3, slot 2 is shown too.
        If contazoomredo = 0 Then
            contador = 0
        ElseIf contazoomredo = quantum Then
            Redoview()
            contador = contazoomredo - 2
            contazoomredo = contador
        Else
            contador = contazoomredo - 1
            contazoomredo = contador
        End If

        ' The extent is applied, and the workspace marked as changed, only if the chosen slot
        ' holds an extent.
        If ZoomRedo(contador) IsNot Nothing Then
            Map1.Extent = ZoomRedo(contador)

            atualizaRedoUndo()
            mdlGlobal.Arquivo.salvarsimnao = True
            frmPrincipal.mnbSaveWorkspace.Enabled = True
        End If
    End Sub
	
    Public Sub mnMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMeasure.Activate
       
		' Measuring (TRACK), radius, ellipse, rectangle, line and point modes all use the cross
		' cursor. Only the mode string tells them apart.
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross
		strMapaAcao = "TRACK"
	End Sub
    Public Sub mnRadius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRadius.Activate
        
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross
		strMapaAcao = "RAIO"
	End Sub

    ''' <summary>
    ''' Drops the measure line and resets the status bar panel to message 17 of msg, then redraws
    ''' the map.
    ''' </summary>
    Public Sub mnResetMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnResetMeasure.Activate
        If linham IsNot Nothing Then
            linham = Nothing
            frmPrincipal.StatusBarPanel3.Text = msg(17)
            frmPrincipal.StatusBarPanel3.ToolTipText = msg(17)
        End If
        Map1.CtlRefresh()
        habilitarClears()
        mdlGlobal.Arquivo.salvarsimnao = True
        frmPrincipal.mnbSaveWorkspace.Enabled = True
    End Sub
	
    ''' <summary>
    ''' Drops the stored radius and resets its status bar panel to message 18, following the same
    ''' pattern as the measure reset.
    ''' </summary>
    Public Sub mnResetRadius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnResetRadius.Activate
        If Raio IsNot Nothing Then
            Raio = Nothing
            frmPrincipal.StatusBarPanel5.Text = msg(18)
            frmPrincipal.StatusBarPanel5.ToolTipText = msg(18)
        End If
        Map1.CtlRefresh()
        habilitarClears()
        mdlGlobal.Arquivo.salvarsimnao = True
        frmPrincipal.mnbSaveWorkspace.Enabled = True
    End Sub

    Public Sub mnText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnText.Activate
        
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moLabel
		strMapaAcao = "TEXT"
	End Sub
    Public Sub mnCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCircle.Activate

		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross
		strMapaAcao = "ELIPSE"
	End Sub
    Public Sub mnRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRect.Activate
        
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross
		strMapaAcao = "RECTANGLE"
	End Sub
    Public Sub mnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLine.Activate
        
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross

		strMapaAcao = "LINE"
	End Sub
    Public Sub mnPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPoint.Activate
        
		Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moCross
		strMapaAcao = "MARCA"
	End Sub

    ''' <summary>
    ''' Removes only the last text added. controlet counts the texts, so the last one is at
    ''' controlet-1. With controlet 3, slot 2 is cleared and controlet becomes 2. With controlet 0,
    ''' nothing happens.
    ''' </summary>
    Public Sub mnClearText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearText.Activate
        Dim contador As Integer
        contador = controlet - 1 'ULTIMO VETOR INSERIDO NO POINT

        If contador < 0 Then
            Exit Sub
        End If
        ' Texto and Ponto are kept in matching slots, so the text and its position are cleared
        ' together.
        If Texto(contador) IsNot Nothing Then
            Texto(contador) = Nothing
            Ponto(contador) = Nothing
        End If
        ' The counter drops even if the slot was already empty, so the next clear moves on to the
        ' entry before it.
        controlet = controlet - 1
        Map1.CtlRefresh()
        habilitarClears()
    End Sub

    ''' <summary>
    ''' Same last-in removal as the text clear, for ellipses counted by controlee.
    ''' </summary>
    Public Sub mnClearCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearCircle.Activate
        Dim contador As Integer
        contador = controlee - 1 'ULTIMO VETOR INSERIDO NO POINT

        If contador < 0 Then
            Exit Sub
        End If
        If Elipse(contador) IsNot Nothing Then
            Elipse(contador) = Nothing
        End If
        controlee = controlee - 1
        Map1.CtlRefresh()
        habilitarClears()
    End Sub

    ''' <summary>
    ''' Same last-in removal, for rectangles counted by controler.
    ''' </summary>
    Public Sub mnClearRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearRect.Activate
        Dim contador As Integer
        contador = controler - 1 'ULTIMO VETOR INSERIDO NO POINT

        If contador < 0 Then
            Exit Sub
        End If
        If rect(contador) IsNot Nothing Then
            rect(contador) = Nothing
        End If
        controler = controler - 1
        Map1.CtlRefresh()
        habilitarClears()
    End Sub
    ''' <summary>
    ''' Same last-in removal, for lines counted by controlel.
    ''' </summary>
    Public Sub mnClearLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearLine.Activate
        Dim contador As Integer
        contador = controlel - 1 'ULTIMO VETOR INSERIDO NO POINT

        If contador < 0 Then
            Exit Sub
        End If
        If linha(contador) IsNot Nothing Then
            linha(contador) = Nothing
        End If
        controlel = controlel - 1
        Map1.CtlRefresh()
        habilitarClears()
    End Sub

    ''' <summary>
    ''' Same last-in removal, for point labels counted by controlep. The label and its point are
    ''' cleared as a pair.
    ''' </summary>
    Public Sub mnClearPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearPoint.Activate

        Dim contador As Integer
        contador = controlep - 1 'ULTIMO VETOR INSERIDO NO POINT

        If contador < 0 Then
            Exit Sub
        End If
        If textoponto(contador) IsNot Nothing Then
            textoponto(contador) = Nothing
            pontotexto(contador) = Nothing
        End If
        controlep = controlep - 1
        Map1.CtlRefresh()
        habilitarClears()
    End Sub
	
    ''' <summary>
    ''' Clears the first 100 slots of every drawing array, the measure line, the radius and the
    ''' annotation labels. It then zeroes all five counters, so new drawings start again at slot 0.
    ''' </summary>
    Public Sub mnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClearAll.Activate
        Dim contador As Integer
        ' The loop reaches index 99 in each array, so every array must have at least 100 slots.
        For contador = 0 To 100 - 1
            'deixando todos os arrays nulos
            If Texto(contador) IsNot Nothing Then
                Texto(contador) = Nothing
                Ponto(contador) = Nothing
            End If

            If textoponto(contador) IsNot Nothing Then
                textoponto(contador) = Nothing
                pontotexto(contador) = Nothing
            End If

            If rect(contador) IsNot Nothing Then
                rect(contador) = Nothing
            End If

            If Elipse(contador) IsNot Nothing Then
                Elipse(contador) = Nothing
            End If

            If linha(contador) IsNot Nothing Then
                linha(contador) = Nothing
            End If
        Next contador
        If linham IsNot Nothing Then
            linham = Nothing
            frmPrincipal.StatusBarPanel3.Text = msg(17)
            frmPrincipal.StatusBarPanel3.ToolTipText = msg(17)
        End If
        '---------------------------------------------------------------------------
        If Raio IsNot Nothing Then
            Raio = Nothing
            frmPrincipal.StatusBarPanel5.Text = msg(18)
            frmPrincipal.StatusBarPanel5.ToolTipText = msg(18)
        End If
        'apagando as variaveis das primeiras Legendas
        arrayLabelAnn.Clear()
        'deixando os counters zerados
        controler = 0
        controlet = 0
        controlee = 0
        controlel = 0
        controlep = 0
        ' A single redraw after all arrays are cleared removes every drawing from the map at once.
        ' habilitarClears then runs, as after each single clear.
        Map1.CtlRefresh()
        habilitarClears()
		
	End Sub
	
End Class
