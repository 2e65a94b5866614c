' Creates the main window's first map window at startup and handles most menu and toolbar
' commands. IniciarMapa stores each new frmMapa in the shared mdlGlobal.frmMapa array at slot
' contamapa and then increments contamapa, so right after a call the newest map sits at contamapa
' - 1. Most handlers set the shared Current to ActiveMdiChild and forward the command to that
' window's own handler, so the command acts on whichever map has focus. Tool commands first call
' DesmarcarBotoes and then check their own button, which leaves one tool checked on the main
' toolbar and on the map's menus. Commands that change the workspace set
' mdlGlobal.Arquivo.salvarsimnao, and both New Workspace and closing the main window read that
' flag to decide whether to offer a save.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2
Imports TD.SandBar

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The order matters here. contamapa must be zero before IniciarMapa runs, because that method
    ''' uses it both as the array slot and as the test for the first map, which gets the title
    ''' msg(5). Afterwards contamapa is 1, so contamapa - 1 = 0 refers to the map just created.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' These five shared fields hold image addresses for the circle, square, triangle, cross
        ' and other marker styles. None of them is read in this file.
        pathCirculoGoogle = "http://maps.google.com/mapfiles/kml/pal4/icon25.png"
        pathQuadradoGoogle = "http://maps.google.com/mapfiles/kml/pal4/icon26.png"
        pathTriaguloGoogle = "http://maps.google.com/mapfiles/kml/pal3/icon59.png"
        pathCruzGoogle = "http://maps.google.com/mapfiles/kml/pal3/icon46.png"
        pathOutrosGoogle = "http://maps.google.com/mapfiles/kml/paddle/wht-blank.png"

        ' Both counters start at zero. contamapa also serves as the next free slot in
        ' mdlGlobal.frmMapa.
        contaconexao = 0
        contamapa = 0

        ' primeiro is reset to True here and again in mnbNewWorkspace_Activate. It is not read in
        ' this file.
        primeiro = True

        ' This Arquivo object owns the salvarsimnao flag that the save prompts below depend on.
        mdlGlobal.Arquivo = New Arquivo
        ' Fixed starting values for the four Info fields, set on every load. They are not read in
        ' this file.
        alturaInfo = 258
        larguraInfo = 304
        coluna1Info = 145
        coluna2Info = 145
        IniciarMapa()


        ' Setting Extent to FullExtent makes the new map show its whole extent before the window
        ' is shown as an MDI child.
        mdlGlobal.frmMapa(contamapa - 1).Map1.Extent = mdlGlobal.frmMapa(contamapa - 1).Map1.FullExtent
        mdlGlobal.frmMapa(contamapa - 1).Show()


    End Sub
    ''' <summary>
    ''' Creates a map window, passing Me so the child can reach this form, records its slot in
    ''' indice and makes it an MDI child. The first map is titled msg(5). Any later map takes the
    ''' lowest number n from 1 to contamapa + 1 such that msg(4) &amp; n is not already the Text of
    ''' an existing map. Only contamapa maps exist and each can block at most one candidate, so one
    ''' of the contamapa + 1 candidates is always free. Example: contamapa is 2 and the maps are
    ''' titled msg(5) and msg(4) &amp; "1". Candidate 1 is taken, candidate 2 is free, so the new
    ''' map gets msg(4) &amp; "2".
    ''' </summary>
    Sub IniciarMapa()
        mdlGlobal.frmMapa(contamapa) = New frmMapa(Me)
        mdlGlobal.frmMapa(contamapa).indice = contamapa
        mdlGlobal.frmMapa(contamapa).MdiParent = Me
        If contamapa > 0 Then
            Dim contapratestar As Integer, oiGente As String
            ' podeusar is set back to True at the end of each candidate (see below), so one
            ' rejected number does not block the next.
            Dim podeusar As Boolean = True
            For contapratestar = 1 To contamapa + 1
                oiGente = msg(4) & CStr(contapratestar)


                Dim cont As Integer
                For cont = 0 To contamapa - 1

                    ' Exit For leaves only the inner scan over existing maps. The outer loop then
                    ' uses podeusar to decide whether to stop.
                    If oiGente = mdlGlobal.frmMapa(cont).Text Then
                        podeusar = False
                        Exit For
                    End If
                Next

                If podeusar = True Then
                    mdlGlobal.frmMapa(contamapa).Text = oiGente
                    Exit For
                End If
                ' This reset is reached only when the candidate was rejected, which readies the
                ' flag for the next number.
                podeusar = True

            Next
        Else
            mdlGlobal.frmMapa(contamapa).Text = msg(5)
        End If
        ' The increment comes after the new window is stored, which is why every caller refers to
        ' the new map as contamapa - 1.
        contamapa = contamapa + 1
    End Sub

    ''' <summary>
    ''' Unchecks every tool button on the main toolbar, hides toolbarCampo and unchecks the matching
    ''' items on the active map's menus, including the CC variants. Any selection on the map is then
    ''' dropped. Tool handlers call this just before checking their own button. It needs an active
    ''' MDI child that exposes these members, since Current is taken straight from ActiveMdiChild.
    ''' </summary>
    Sub DesmarcarBotoes()

        Current = ActiveMdiChild

        mnbInfo.Checked = False
        mnbPointer.Checked = False
        mnbZoombyclick.Checked = False
        mnbZoomIn.Checked = False
        mnbZoomOut.Checked = False
        mnbMoveMap.Checked = False
        mnbMeasure.Checked = False
        mnbRadius.Checked = False
        mnbText.Checked = False
        mnbCircle.Checked = False
        mnbRect.Checked = False
        mnbLine.Checked = False
        mnbPoint.Checked = False
        mnbClikAnnotation.Checked = False
        toolbarCampo.Visible = False

        Current.mnInformation.Checked = False
        Current.mnPointer.Checked = False
        Current.mnZoomByClick.Checked = False
        Current.mnZoomIn.Checked = False
        Current.mnZoomOut.Checked = False
        Current.mnMoveMap.Checked = False
        Current.mnMeasure.Checked = False
        Current.mnRadius.Checked = False
        Current.mnText.Checked = False
        Current.mnCircle.Checked = False
        Current.mnRect.Checked = False
        Current.mnLine.Checked = False
        Current.mnPoint.Checked = False
        Current.mnInformationCC.Checked = False
        Current.mnZoomClickCC.Checked = False
        Current.mnZoomInCC.Checked = False
        Current.mnZoomOutCC.Checked = False
        Current.mnMoveMapCC.Checked = False

        ' The map is redrawn only when a selection existed, so switching tools without a selection
        ' causes no extra refresh.
        If Not Current.selecao Is Nothing Then
            Current.selecao = Nothing
            Current.Map1.CtlRefresh()
        End If

    End Sub


    ''' <summary>
    ''' When there are unsaved changes, the user is asked Yes/No/Cancel. Cancel aborts. Yes runs the
    ''' save handler and aborts if that handler set cancelou. No discards the changes. Then zerar
    ''' runs, a new Arquivo replaces the old one, and a fresh map window is created and shown the
    ''' same way as in frmPrincipal_Load.
    ''' </summary>
    Sub mnbNewWorkspace_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbNewWorkspace.Activate
        If mdlGlobal.Arquivo.salvarsimnao = True Then
            Select Case MsgBox(msg(6), MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    mnbSaveWorkspace_Activate(Nothing, Nothing)
                    If cancelou Then
                        Exit Sub
                    End If
            End Select
        End If
        Me.Cursor = Cursors.WaitCursor
        zerar()

        primeiro = True

        ' The old Arquivo and its change flag are replaced here, so the new workspace does not
        ' inherit the previous state.
        mdlGlobal.Arquivo = New Arquivo


        Me.ResumeLayout()

        ' contamapa is not reset in this method, so the new map takes the next slot and gets a
        ' numbered title unless zerar changed the counter.
        IniciarMapa()

        mdlGlobal.frmMapa(contamapa - 1).Map1.Extent = mdlGlobal.frmMapa(contamapa - 1).Map1.FullExtent
        mdlGlobal.frmMapa(contamapa - 1).Show()
        Me.Text = msg(7)
        ' The flag is cleared last so that opening the empty workspace itself does not count as a
        ' change needing a save.
        mdlGlobal.Arquivo.salvarsimnao = False
        ' The wait cursor set at the start is restored only on this path. The early Exit Sub
        ' branches return before it was set.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnbCopy_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCopy.Activate
        Current = ActiveMdiChild
        ' Exports the active map to the clipboard as an enhanced metafile. The file name is empty
        ' because the clipboard is the target, and 1.0 is the scale factor.
        Current.Map1.ExportMap(MapObjectsLT2.ExportMapConstants.moExportClipboardEMF, "", 1.0#)
    End Sub

    ''' <summary>
    ''' This and the print handlers below only forward the event to the active map's own menu
    ''' handler, passing the original sender and arguments.
    ''' </summary>
    Private Sub mnbExport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbExport.Activate
        Current = ActiveMdiChild
        Current.mnExport_Click(sender, e)

    End Sub

    Private Sub mnbPrintSetup_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPrintSetup.Activate
        Current = ActiveMdiChild
        Current.mnPrintSetup_Click(sender, e)
    End Sub

    Private Sub mnbPrintPreview_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPrintPreview.Activate
        Current = ActiveMdiChild
        Current.mnPrintPreview_Click(sender, e)

    End Sub

    Private Sub mnbPrintMap_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPrintMap.Activate
        Current = ActiveMdiChild
        Current.mnPrintMap_Click(sender, e)
    End Sub

    Private Sub mnbPrintVetorial_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPrintVetorial.Activate
        Current = ActiveMdiChild
        Current.mnPrintVetorial_Click(sender, e)
    End Sub


    Private Sub mnbExit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbExit.Activate
        ' Close raises frmPrincipal_Closing, which can still cancel the shutdown.
        Close()

    End Sub

    ''' <summary>
    ''' Shows the connection dialog modally with qualquee set to -1. Afterwards the active child is
    ''' refreshed. A map window gets ativacao, but only once at least one map has been created. Any
    ''' other child is treated as a data window and re-activated through CurrentDados. The Name test
    ''' is what tells map windows apart from data windows.
    ''' </summary>
    Private Sub mnbNewConection_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbNewConection.Activate

        Dim Conexao As New frmConexao()
        Conexao.qualquee = -1
        Conexao.ShowDialog()


        If Not ActiveMdiChild Is Nothing Then
            If ActiveMdiChild.Name = "frmMapa" Then
                If contamapa > 0 Then
                    Current = ActiveMdiChild
                    Current.ativacao()
                End If
            Else
                CurrentDados = ActiveMdiChild
                CurrentDados.Activate()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Nothing happens unless the dialog reports ok. The map's mouse pointer is saved in manter,
    ''' replaced by an hourglass during loading, and restored afterwards. When sel.duplo is set, a
    ''' single file from sel.arquivo is added. Otherwise each entry of sel.listinha is added in
    ''' order, and iniciar2 runs once after the last one. Adding layers marks the workspace as
    ''' changed and enables Save.
    ''' </summary>
    Private Sub mnbAddLayer_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbAddLayer.Activate
        Current = ActiveMdiChild
        Dim sel As New frmConexoes()
        sel.indice = Current.indice
        sel.ShowDialog()
        If sel.ok Then


            Dim manter As Integer = Current.Map1.MousePointer
            Current.Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moHourglass
            Current.Cursor = Cursors.WaitCursor
            Dim cont As Integer
            If sel.duplo Then
                ' numeroConexao and path are shared fields set before each addlayer call rather
                ' than passed as arguments. All files in one pass use the same selected connection
                ' index.
                numeroConexao = sel.ListBoxFolders.SelectedIndex
                path = sel.arquivo

                Current.Legenda1.addlayer()
                Current.Legenda1.iniciar2()
            Else
                For cont = 0 To sel.listinha.Length - 1
                    numeroConexao = sel.ListBoxFolders.SelectedIndex
                    path = sel.listinha(cont)
                    Current.Legenda1.addlayer()

                Next
                Current.Legenda1.iniciar2()
            End If

            ' ativacao runs after the legend is rebuilt, so it sees the newly added layers.
            Current.ativacao()


            Current.Map1.MousePointer = manter
            Current.Cursor = Cursors.Default
            Current.Refresh()
            mdlGlobal.Arquivo.salvarsimnao = True
            mnbSaveWorkspace.Enabled = True


        End If

    End Sub

    ''' <summary>
    ''' Enables the commands that need an open map. It covers the same controls desabilitar disables
    ''' except toolbarPalleteColor, which only desabilitar changes.
    ''' </summary>
    Sub habilitar()
        mnbSaveWorkspace.Enabled = True
        mnbSaveWorkspaceAs.Enabled = True
        mnbCopy.Enabled = True
        mnbExport.Enabled = True
        mnbPrintSetup.Enabled = True
        mnbPrintPreview.Enabled = True
        mnbPrintMap.Enabled = True
        mnbPrintVetorial.Enabled = True
        mnbRemoveLayer.Enabled = True
        mnbUndoView.Enabled = True
        mnbRedoView.Enabled = True
        mnbInfo.Enabled = True
        mnbPointer.Enabled = True
        mnbZoomIn.Enabled = True
        mnbZoomOut.Enabled = True
        mnbMoveMap.Enabled = True
        mnbFull.Enabled = True
        mnbZoombyclick.Enabled = True


        mnbScale.Enabled = True
        mnbMeasure.Enabled = True
        mnbRadius.Enabled = True
        mnbCircle.Enabled = True
        mnbRect.Enabled = True
        mnbLine.Enabled = True
        mnbPoint.Enabled = True
        mnbText.Enabled = True
        mnbDataWindow.Enabled = True

        mnbClearAll.Enabled = True
        btClear.Enabled = True

        mnbMapRefresh.Enabled = True

        mnSaveExtent.Enabled = True
        mnRecoverExtent.Enabled = True


        mnbExtents.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables the map-dependent commands, plus the colour palette toolbar.
    ''' </summary>
    Sub desabilitar()
        mnbSaveWorkspace.Enabled = False
        mnbSaveWorkspaceAs.Enabled = False
        mnbCopy.Enabled = False
        mnbExport.Enabled = False
        mnbPrintSetup.Enabled = False
        mnbPrintPreview.Enabled = False
        mnbPrintMap.Enabled = False
        mnbPrintVetorial.Enabled = False
        mnbRemoveLayer.Enabled = False
        mnbUndoView.Enabled = False
        mnbRedoView.Enabled = False
        mnbInfo.Enabled = False
        mnbPointer.Enabled = False
        mnbZoomIn.Enabled = False
        mnbZoomOut.Enabled = False
        mnbMoveMap.Enabled = False
        mnbFull.Enabled = False
        mnbZoombyclick.Enabled = False


        mnbScale.Enabled = False
        mnbMeasure.Enabled = False
        mnbRadius.Enabled = False
        mnbCircle.Enabled = False
        mnbRect.Enabled = False
        mnbLine.Enabled = False
        mnbPoint.Enabled = False
        mnbText.Enabled = False
        mnbDataWindow.Enabled = False

        mnbClearAll.Enabled = False
        btClear.Enabled = False

        mnbMapRefresh.Enabled = False


        mnSaveExtent.Enabled = False
        mnRecoverExtent.Enabled = False
        mnbExtents.Enabled = False

        toolbarPalleteColor.Enabled = False

    End Sub

    Private Sub mnbAddImage_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbAddImage.Activate
        Current = ActiveMdiChild
        ' The image is added through the legend, then iniciar2 and ativacao refresh the legend and
        ' the window state. This is the same order used after adding layers.
        Current.Legenda1.addimage()
        Current.Legenda1.iniciar2()

        Current.ativacao()
    End Sub

    Private Sub mnbAddLabel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbAddLabel.Activate
        Current = ActiveMdiChild
        Current.Legenda1.mnAddLabel_Click(sender, e)
    End Sub

    Private Sub mnbRemoveLayer_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbRemoveLayer.Activate
        Current = ActiveMdiChild
        Current.Legenda1.mnremovelayer_Click(sender, e)
    End Sub

    Private Sub mnbUndoView_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbUndoView.Activate
        Current = ActiveMdiChild
        Current.mnUndo_Click(sender, e)

    End Sub

    ''' <summary>
    ''' The Info tool is the pattern for the tool handlers below. Clear all tools, check this tool
    ''' on the toolbar and on both of the map's menus, then call the map's handler to switch its
    ''' mode.
    ''' </summary>
    Private Sub mnbInfo_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbInfo.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbInfo.Checked = True
        Current.mnInformation.Checked = True
        Current.mnInformationCC.Checked = True
        Current.mnInformation_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The pointer tool has no CC menu item, so only the map's main menu item is checked.
    ''' </summary>
    Private Sub mnbPointer_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPointer.Activate
        Current = ActiveMdiChild

        DesmarcarBotoes()
        mnbPointer.Checked = True
        Current.mnPointer.Checked = True
        Current.mnPointer_Click(sender, e)
    End Sub

    Private Sub mnbZoomIn_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbZoomIn.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbZoomIn.Checked = True
        Current.mnZoomIn.Checked = True
        Current.mnZoomInCC.Checked = True
        Current.mnZoomIn_Click(sender, e)

    End Sub

    Private Sub mnbZoomOut_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbZoomOut.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbZoomOut.Checked = True
        Current.mnZoomOut.Checked = True
        Current.mnZoomOutCC.Checked = True
        Current.mnZoomOut_Click(sender, e)
    End Sub

    Private Sub mnbMoveMap_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbMoveMap.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbMoveMap.Checked = True
        Current.mnMoveMap.Checked = True
        Current.mnMoveMapCC.Checked = True
        Current.mnMoveMap_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Full extent is a one-off action rather than a mode, so the tool checks are left unchanged.
    ''' </summary>
    Private Sub mnbFull_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFull.Activate
        Current = ActiveMdiChild
        Current.mnFullExtent_Click(sender, e)
    End Sub

    Private Sub mnbZoombyclick_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbZoombyclick.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbZoombyclick.Checked = True
        Current.mnZoomByClick.Checked = True
        Current.mnZoomClickCC.Checked = True
        Current.mnZoomByClick_Click(sender, e)
    End Sub

    Private Sub mnbLegend_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbLegend.Activate
        Current = ActiveMdiChild
        Current.mnLegend_Click(sender, e)
    End Sub

    Private Sub mnbScale_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbScale.Activate
        Current = ActiveMdiChild
        Current.mnScale_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Measure, radius and the drawing tools below have no CC menu items, so only the toolbar
    ''' button and the map's main menu item are checked.
    ''' </summary>
    Private Sub mnbMeasure_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbMeasure.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbMeasure.Checked = True
        Current.mnMeasure.Checked = True
        Current.mnMeasure_Click(sender, e)
    End Sub

    Private Sub mnbRadius_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbRadius.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbRadius.Checked = True
        Current.mnRadius.Checked = True
        Current.mnRadius_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The reset and clear commands act once and do not change which tool is checked.
    ''' </summary>
    Private Sub mnbResetMeasure_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbResetMeasure.Activate
        Current = ActiveMdiChild
        Current.mnResetMeasure_Click(sender, e)

    End Sub

    Private Sub mnbResetRadius_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbResetRadius.Activate
        Current = ActiveMdiChild
        Current.mnResetRadius_Click(sender, e)

    End Sub

    Private Sub mnbText_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbText.Activate
        Current = ActiveMdiChild

        DesmarcarBotoes()
        mnbText.Checked = True
        Current.mnText.Checked = True
        Current.mnText_Click(sender, e)
    End Sub

    Private Sub mnbCircle_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCircle.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbCircle.Checked = True
        Current.mnCircle.Checked = True
        Current.mnCircle_Click(sender, e)
    End Sub

    Private Sub mnbRect_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbRect.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbRect.Checked = True
        Current.mnRect.Checked = True
        Current.mnRect_Click(sender, e)
    End Sub

    Private Sub mnbLine_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbLine.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbLine.Checked = True
        Current.mnLine.Checked = True
        Current.mnLine_Click(sender, e)
    End Sub

    Private Sub mnbPoint_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbPoint.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbPoint.Checked = True
        Current.mnPoint.Checked = True
        Current.mnPoint_Click(sender, e)
    End Sub

    Private Sub mnbClearText_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearText.Activate
        Current = ActiveMdiChild
        Current.mnClearText_Click(sender, e)
    End Sub

    Private Sub mnbClearCircle_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearCircle.Activate
        Current = ActiveMdiChild
        Current.mnClearCircle_Click(sender, e)
    End Sub

    Private Sub mnbClearRect_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearRect.Activate
        Current = ActiveMdiChild
        Current.mnClearRect_Click(sender, e)
    End Sub

    Private Sub mnbClearLine_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearLine.Activate
        Current = ActiveMdiChild
        Current.mnClearLine_Click(sender, e)
    End Sub

    Private Sub mnbClearPoint_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearPoint.Activate
        Current = ActiveMdiChild
        Current.mnClearPoint_Click(sender, e)
    End Sub

    Private Sub mnbClearAll_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClearAll.Activate
        Current = ActiveMdiChild
        Current.mnClearAll_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Rearranging windows counts as a workspace change, so the window-layout handlers set the
    ''' change flag and enable Save.
    ''' </summary>
    Private Sub mnbCascade_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCascade.Activate
        LayoutMdi(MdiLayout.Cascade)
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub

    Private Sub mnbTileHorizon_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbTileHorizon.Activate
        LayoutMdi(MdiLayout.TileHorizontal)
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub

    Private Sub mnbTileVertical_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbTileVertical.Activate
        LayoutMdi(MdiLayout.TileVertical)
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub

    ''' <summary>
    ''' Closes only the active child, and does nothing when there is none. Map windows are closed
    ''' through Current, so Current is left pointing at the window that was closed.
    ''' </summary>
    Private Sub mnbClose_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbClose.Activate
        If ActiveMdiChild Is Nothing Then Exit Sub
        If ActiveMdiChild.Name = "frmMapa" Then

            Current = ActiveMdiChild
            Current.Close()

        Else
            ActiveMdiChild.Close()
        End If

    End Sub

    ''' <summary>
    ''' A map window is renamed through its own menu handler, and a data window through rename.
    ''' Either way the workspace is marked as changed.
    ''' </summary>
    Private Sub mnbWindowname_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbWindowname.Activate


        If ActiveMdiChild Is Nothing Then Exit Sub
        If ActiveMdiChild.Name = "frmMapa" Then


            Current = ActiveMdiChild
            Current.mnWindowName_Click(sender, e)
            mdlGlobal.Arquivo.salvarsimnao = True
            mnbSaveWorkspace.Enabled = True

        Else

            CurrentDados = ActiveMdiChild
            CurrentDados.rename()
            mdlGlobal.Arquivo.salvarsimnao = True
            mnbSaveWorkspace.Enabled = True

        End If


    End Sub

    Private Sub mnbAbout_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbAbout.Activate
        Dim About As New frmAbout()
        About.ShowDialog()
    End Sub

    Private Sub mnbHelpTopics_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbHelpTopics.Activate
        Try
            ' The help file is found from the program's folder. A failure to open it is shown to the
            ' user instead of ending the command.
            abrirNoSistema(IO.Path.Combine(ProgramPath, hp.HelpNamespace))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' These toolbar drop-down items repeat the reset and clear menu commands above and forward to
    ''' the same map handlers.
    ''' </summary>
    Private Sub mnbtResetMeasure_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtResetMeasure.Activate
        Current = ActiveMdiChild
        Current.mnResetMeasure_Click(sender, e)
    End Sub

    Private Sub btmnResetRadius_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnResetRadius.Activate
        Current = ActiveMdiChild
        Current.mnResetRadius_Click(sender, e)
    End Sub

    Private Sub btmnClearText_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnClearText.Activate
        Current = ActiveMdiChild
        Current.mnClearText_Click(sender, e)
    End Sub

    Private Sub mnbtClearCircle_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtClearCircle.Activate
        Current = ActiveMdiChild
        Current.mnClearCircle_Click(sender, e)
    End Sub

    Private Sub tbmnClearRect_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbmnClearRect.Activate
        Current = ActiveMdiChild
        Current.mnClearRect_Click(sender, e)
    End Sub

    Private Sub tbmnClearLine_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbmnClearLine.Activate
        Current = ActiveMdiChild
        Current.mnClearLine_Click(sender, e)
    End Sub

    Private Sub tbmnClearTextPoint_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbmnClearTextPoint.Activate
        Current = ActiveMdiChild
        Current.mnClearPoint_Click(sender, e)
    End Sub

    Private Sub tbmnClearAll_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbmnClearAll.Activate
        Current = ActiveMdiChild
        Current.mnClearAll_Click(sender, e)
    End Sub

    Private Sub mnbManangerConection_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbManangerConection.Activate
        ' A new manager instance replaces the one held in mdlGlobal.frmGerConexoes each time the
        ' dialog opens.
        mdlGlobal.frmGerConexoes = New frmGerConexoes()
        mdlGlobal.frmGerConexoes.ShowDialog()
        ' AndAlso short-circuits, so Name is never read when there is no active child. Only map
        ' windows are re-activated here.
        If contamapa > 0 AndAlso Not ActiveMdiChild Is Nothing AndAlso ActiveMdiChild.Name = "frmMapa" Then
            Current = ActiveMdiChild
            Current.ativacao()
        End If


        ' The workspace is marked as changed after the dialog closes, whatever the user did in it.
        mdlGlobal.Arquivo.salvarsimnao = True

        mnbSaveWorkspace.Enabled = True



    End Sub


    ''' <summary>
    ''' When there are unsaved changes: Yes saves and keeps the window open if the save set
    ''' cancelou, No closes without saving, and Cancel keeps the window open. When there are no
    ''' changes, the msg(9) confirmation still appears, and only Yes lets the window close.
    ''' </summary>
    Private Sub frmPrincipal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


        If mdlGlobal.Arquivo.salvarsimnao = True Then
            ' The MsgBox result is stored in a String and compared with MsgBoxResult values
            ' through the implicit conversions that Option Strict Off allows.
            Dim resposta As String = MsgBox(msg(8), MsgBoxStyle.YesNoCancel)
            If resposta = MsgBoxResult.Yes Then
                mnbSaveWorkspace_Activate(Nothing, Nothing)
                If cancelou = True Then
                    e.Cancel = True
                End If
            ElseIf resposta = MsgBoxResult.No Then

            Else
                e.Cancel = True
            End If


        Else
            ' MessageBox.Show returns a DialogResult. It can be compared with MsgBoxResult.Yes
            ' because both enums give Yes the value 6.
            Dim resposta As String = MessageBox.Show(msg(9), "EvtaRa", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resposta = MsgBoxResult.Yes Then

            Else
                e.Cancel = True
            End If
        End If

    End Sub

End Class
