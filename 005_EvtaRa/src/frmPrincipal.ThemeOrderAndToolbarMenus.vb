' Reorders map themes in the active map window, toggles toolbars and the status bar, switches the
' menu between two modes, sets a theme's scale limits, compacts the list of open map windows and
' fills the message table. Each theme move changes three things that must stay in step: the map's
' layer order, the window's ptema array and the legend list, which is rebuilt with iniciar2 before
' a row is selected and the map redrawn. The ptema array runs opposite to the legend, so legend
' row i holds ptema(contatema - i), with contatema the last legend index. Every toolbar toggle
' ends in atualizaToolbarMenu, which re-syncs the menu check marks and marks the workspace as
' changed.
#Region "Imports"

Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports TD.SandBar
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms


#End Region

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Choosing this menu entry does not move anything; it loads its image index into btMoveTheme,
    ''' and btMoveTheme_Activate later uses that index to pick the Down branch.
    ''' </summary>
    Private Sub mnbMoveDownB_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveDownB.Activate
        btMoveTheme.ImageIndex = mnbMoveDownB.ImageIndex
        ' The tooltip text comes from the msg table, so inicializaMensagens must have run before
        ' this menu is used.
        btMoveTheme.ToolTipText = msg(22)
    End Sub
    Private Sub mnbMoveBottomB_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveBottomB.Activate
        btMoveTheme.ImageIndex = mnbMoveBottomB.ImageIndex
        btMoveTheme.ToolTipText = "Move Bottom"
        btMoveTheme.ToolTipText = msg(23)
    End Sub

    ''' <summary>
    ''' Needs an active MDI child that is a frmMapa; if the active child is another form type, the
    ''' CType cast throws.
    ''' </summary>
    Private Sub mnbRename_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbRename.Activate
        'rename o tema se tiver feito duplo click no tema sobre o tema
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        ' Current is set just above so that the rename acts on the map window that is active now.
        mdlGlobal.Current.Legenda1.rename()
    End Sub
    ''' <summary>
    ''' Runs whichever move the button was last set to by a menu entry, matched on
    ''' btMoveTheme.ImageIndex; an index with no matching Case does nothing apart from the flag and
    ''' status refresh.
    ''' </summary>
    Private Sub btMoveTheme_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btMoveTheme.Activate
        Dim indice, contatema, temaativo, indicelegenda As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo
        indicelegenda = mdlGlobal.Current.IndiceLegendaAtivo
        ' contatema is the last legend index, not the count; it turns a legend row into a ptema
        ' slot: legend row i is ptema(contatema - i).
        contatema = mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1
        ' Stays True for the whole move and is cleared below, so other code that reads movendoTema
        ' can tell that a reorder is under way.
        movendoTema = True
        Select Case btMoveTheme.ImageIndex
            Case 68 'top
                If indicelegenda <> 0 Then
                    ' Row 0 is already the top, so the guard skips it. Example: 4 themes,
                    ' contatema 3, moving legend row 2: the map layer moves from 2 to the top.
                    mdlGlobal.frmMapa(indice).Map1.Layers.MoveToTop(CShort(indicelegenda))
                    ' Keeps the moving theme aside; with row 2 of 4 that is ptema(1).
                    mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)

                    ' Slides the themes above it down one slot (ptema(1)=ptema(2),
                    ' ptema(2)=ptema(3)), which frees ptema(contatema), the slot that maps to
                    ' legend row 0.
                    For y As Integer = contatema - indicelegenda To contatema - 1
                        mdlGlobal.frmMapa(indice).ptema(y) = mdlGlobal.frmMapa(indice).ptema(y + 1)
                    Next
                    mdlGlobal.frmMapa(indice).ptema(contatema) = mdlGlobal.frmMapa(indice).trocatema
                    ' The legend is rebuilt from ptema only after the array is in its new order;
                    ' selecting a row before this would act on the old list.
                    mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

                    mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(0).Selected = True
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(0)
                End If
            Case 69 'Up
                If indicelegenda <> 0 Then 'se o tema estiver na primeira posição
                    ' Swaps the layer with its upper neighbour. Example: contatema 3, row 2: map
                    ' layer 2 goes to 1, and ptema(1) and ptema(2) are swapped below.
                    mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(indicelegenda - 1, Short))
                    mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
                    mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda) = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda + 1)
                    mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda + 1) = mdlGlobal.frmMapa(indice).trocatema
                    mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

                    ' The moved theme now sits one row higher, so the selection follows it to
                    ' indicelegenda - 1.
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(indicelegenda - 1).Selected = True
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(indicelegenda - 1)
                    mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
                End If
            Case 67 'Down
                ' The last row cannot go lower. Example: contatema 3, row 1: map layer 1 goes to
                ' 2, and ptema(2) and ptema(1) are swapped, because a lower legend row maps to a
                ' lower ptema slot.
                If indicelegenda <> mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1 Then 'se o tema estiver na ultima posição
                    mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(indicelegenda + 1, Short))
                    mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
                    mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda) = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda - 1)
                    mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda - 1) = mdlGlobal.frmMapa(indice).trocatema
                    mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(indicelegenda + 1).Selected = True
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(indicelegenda + 1)
                    mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
                End If
            Case 66 'Bottom
                If indicelegenda <> mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1 Then 'se o tema estiver na ultima posição
                    ' Sends the layer to the last index. Example: contatema 3, row 1: the map
                    ' layer goes from 1 to 3.
                    mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1, Short))
                    mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
                    ' Shifts the lower slots up one, counting down: ptema(2)=ptema(1),
                    ' ptema(1)=ptema(0), which frees ptema(0), the slot that maps to the bottom
                    ' legend row.
                    For y As Integer = contatema - indicelegenda To 1 Step -1
                        mdlGlobal.frmMapa(indice).ptema(y) = mdlGlobal.frmMapa(indice).ptema(y - 1)
                    Next
                    mdlGlobal.frmMapa(indice).ptema(0) = mdlGlobal.frmMapa(indice).trocatema
                    mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1).Selected = True
                    mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1)
                    mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
                End If
        End Select
        ' The flag is cleared and the status refreshed on every path, including when a guard
        ' skipped the move.
        movendoTema = False
        mdlGlobal.frmMapa(indice).refrescastatus()

    End Sub


    ''' <summary>
    ''' Flips the status bar, then re-syncs all check marks from the real visibility instead of
    ''' flipping only this one.
    ''' </summary>
    Private Sub mnbStatusBarT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbStatusBarT.Activate
        If StatusBar1.Visible = True Then
            StatusBar1.Visible = False
        Else
            StatusBar1.Visible = True
        End If
        atualizaToolbarMenu()
    End Sub
    ''' <summary>
    ''' Reads each check mark from the live state (StatusBar1.Visible or the toolbar's IsOpen), so
    ''' the marks stay correct even when a toolbar is shown or hidden in some other way.
    ''' </summary>
    Sub atualizaToolbarMenu()
        mnbStatusBarT.Checked = StatusBar1.Visible
        mnbStandartT.Checked = toolbarstandart.IsOpen
        mnbConnectionT.Checked = ToolBarConnection.IsOpen
        mnbInsertT.Checked = toolbarconection.IsOpen
        mnbViewT.Checked = toolbarview.IsOpen
        mnbPrintT.Checked = toolbarsprint.IsOpen
        mnbWindowT.Checked = ToolBarWindow.IsOpen
        mnbAnnotationT.Checked = toolbarsInsert.IsOpen
        mnbActiveThemeT.Checked = ToolBarActive.IsOpen
        mnbHeplT.Checked = toolbarHelp.IsOpen
        mnbColorT.Checked = toolbarPalleteColor.IsOpen

        ' Any toolbar or status bar change counts as a workspace change: the save flag is set and
        ' the save menu is enabled.
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub
    ''' <summary>
    ''' Each toggle handler below follows the same pattern: hide the toolbar if it is open,
    ''' otherwise show it, then re-sync the menu through atualizaToolbarMenu.
    ''' </summary>
    Private Sub mnbStandartT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbStandartT.Activate
        If toolbarstandart.IsOpen = True Then
            toolbarstandart.Hide()
        Else
            toolbarstandart.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    Private Sub mnbConnectionT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbConnectionT.Activate
        If ToolBarConnection.IsOpen = True Then
            ToolBarConnection.Hide()
        Else
            ToolBarConnection.Show()
        End If

        atualizaToolbarMenu()
    End Sub


    ''' <summary>
    ''' This entry toggles toolbarconection, and the check mark for it is read from the same
    ''' toolbar.
    ''' </summary>
    Private Sub mnbInsertT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbInsertT.Activate
        If toolbarconection.IsOpen = True Then
            toolbarconection.Hide()
        Else
            toolbarconection.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    Private Sub mnbViewT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbViewT.Activate
        If toolbarview.IsOpen = True Then
            toolbarview.Hide()
        Else
            toolbarview.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    Private Sub mnbPrintT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPrintT.Activate
        If toolbarsprint.IsOpen = True Then
            toolbarsprint.Hide()
        Else
            toolbarsprint.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    Private Sub mnbWindowT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbWindowT.Activate
        If ToolBarWindow.IsOpen = True Then
            ToolBarWindow.Hide()
        Else
            ToolBarWindow.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    ''' <summary>
    ''' This entry toggles toolbarsInsert, matching the toolbar that atualizaToolbarMenu reads for
    ''' mnbAnnotationT.
    ''' </summary>
    Private Sub mnbAnnotationT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAnnotationT.Activate
        If toolbarsInsert.IsOpen = True Then
            toolbarsInsert.Hide()
        Else
            toolbarsInsert.Show()
        End If

        atualizaToolbarMenu()
    End Sub

    Private Sub mnbActiveThemeT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbActiveThemeT.Activate
        If ToolBarActive.IsOpen = True Then
            ToolBarActive.Hide()
        Else
            ToolBarActive.Show()
        End If

        atualizaToolbarMenu()
    End Sub
    Private Sub mnbHeplT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbHeplT.Activate
        If toolbarHelp.IsOpen = True Then
            toolbarHelp.Hide()
        Else
            toolbarHelp.Show()
        End If

        atualizaToolbarMenu()

    End Sub

    ''' <summary>
    ''' frmPainel's Button2 text carries the mode both ways: it is set from the current menu state
    ''' before the modal dialog opens and read back after it closes.
    ''' </summary>
    Private Sub mnbPainel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPainel.Activate
        Dim fp As New frmPainel
        If mnbStandard.Visible = True Then
            ' mnbStandard being visible is taken to mean the menu is already in the "Master" mode.
            fp.Button2.Text = "Master"
        Else
            fp.Button2.Text = "Normal"
        End If
        fp.ShowDialog()
        ' Only the exact text "Master" shows the four menu items; any other text left on the
        ' button hides all four.
        If fp.Button2.Text = "Master" Then
            mnbStandard.Visible = True
            mnbThemeAnn.Visible = True
            mnbClikAnnotation.Visible = True
            mnbApagaText.Visible = True
        Else
            mnbStandard.Visible = False
            mnbThemeAnn.Visible = False
            mnbClikAnnotation.Visible = False
            mnbApagaText.Visible = False
        End If
        ' The dialog is disposed only after Button2.Text has been read; doing it earlier would
        ' lose the chosen mode.
        fp.Dispose()
        fp = Nothing
    End Sub


    ''' <summary>
    ''' Same top move as the btMoveTheme branch, but it neither sets movendoTema nor calls
    ''' refrescastatus. Example: 4 themes, row 2: ptema(1) is kept aside, ptema(1..2) take the
    ''' values from ptema(2..3), and it lands in ptema(3).
    ''' </summary>
    Private Sub mnbMoveTop_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveTop.Activate
        Dim indice, contatema, temaativo, indicelegenda As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo
        indicelegenda = mdlGlobal.Current.IndiceLegendaAtivo

        contatema = mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1
        If indicelegenda <> 0 Then 'se o tema estiver na primeira posição
            mdlGlobal.frmMapa(indice).Map1.Layers.MoveToTop(CShort(indicelegenda))
            mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
            For y As Integer = contatema - indicelegenda To contatema - 1
                mdlGlobal.frmMapa(indice).ptema(y) = mdlGlobal.frmMapa(indice).ptema(y + 1)
            Next
            mdlGlobal.frmMapa(indice).ptema(contatema) = mdlGlobal.frmMapa(indice).trocatema
            mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(0).Selected = True
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(0)
        End If
    End Sub

    ''' <summary>
    ''' Swaps the active theme with the one above it in the map layers and in ptema; row 0 is left
    ''' alone.
    ''' </summary>
    Private Sub mnbMoveUp_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveUp.Activate
        Dim indice, contatema, temaativo, indicelegenda As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo
        indicelegenda = mdlGlobal.Current.IndiceLegendaAtivo
        contatema = mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1
        If indicelegenda <> 0 Then 'se o tema estiver na primeira posição
            mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(indicelegenda - 1, Short))
            mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
            mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda) = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda + 1)
            mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda + 1) = mdlGlobal.frmMapa(indice).trocatema
            mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(indicelegenda - 1).Selected = True
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(indicelegenda - 1)
            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()

        End If

    End Sub

    ''' <summary>
    ''' Swaps the active theme with the one below it; the guard compares against the current last
    ''' legend index, so the bottom row is left alone.
    ''' </summary>
    Private Sub mnbMoveDown_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveDown.Activate
        Dim indice, contatema, temaativo, indicelegenda As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo
        indicelegenda = mdlGlobal.Current.IndiceLegendaAtivo
        contatema = mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1

        If indicelegenda <> mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1 Then 'se o tema estiver na ultima posição
            mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(indicelegenda + 1, Short))
            mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)
            mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda) = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda - 1)
            mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda - 1) = mdlGlobal.frmMapa(indice).trocatema
            mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(indicelegenda + 1).Selected = True
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(indicelegenda + 1)
            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        End If

    End Sub

    ''' <summary>
    ''' Moves the active theme to the last legend row; its ptema entry ends at ptema(0) after the
    ''' lower entries shift up one slot.
    ''' </summary>
    Private Sub mnbMoveBottom_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveBottom.Activate
        Dim indice, contatema, temaativo, indicelegenda As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo
        indicelegenda = mdlGlobal.Current.IndiceLegendaAtivo

        contatema = mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1
        If indicelegenda <> mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1 Then 'se o tema estiver na ultima posição
            mdlGlobal.frmMapa(indice).Map1.Layers.MoveTo(CType(indicelegenda, Short), CType(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1, Short))
            mdlGlobal.frmMapa(indice).trocatema = mdlGlobal.frmMapa(indice).ptema(contatema - indicelegenda)

            For y As Integer = contatema - indicelegenda To 1 Step -1
                mdlGlobal.frmMapa(indice).ptema(y) = mdlGlobal.frmMapa(indice).ptema(y - 1)
            Next
            mdlGlobal.frmMapa(indice).ptema(0) = mdlGlobal.frmMapa(indice).trocatema
            mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Item(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1).Selected = True
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.EnsureVisible(mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items.Count - 1)
            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Stores the map's current scale as the upper scale limit of the active theme. ptema is
    ''' indexed here by TemaAtivo directly, not through the reversed legend index used by the move
    ''' handlers.
    ''' </summary>
    Private Sub mnbSetMaximum_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSetMaximum.Activate
        Dim indice, temaativo As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo

        mdlGlobal.frmMapa(indice).ptema(temaativo).EscalaMax = mdlGlobal.frmMapa(indice).Escala.RFScale
    End Sub

    ''' <summary>
    ''' Same as the maximum, but the current scale becomes the theme's lower limit.
    ''' </summary>
    Private Sub mnbSetMinimum_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSetMinimum.Activate
        Dim indice, temaativo As Integer
        mdlGlobal.Current = CType(Me.ActiveMdiChild, frmMapa)
        indice = mdlGlobal.Current.indice
        temaativo = mdlGlobal.Current.TemaAtivo

        mdlGlobal.frmMapa(indice).ptema(temaativo).EscalaMin = mdlGlobal.frmMapa(indice).Escala.RFScale
    End Sub
    'Prototipo Rearrajando os Mapas
    Sub rearranjarMapas(ByVal numero As Integer)

        ' Removes the map window at numero by sliding each later entry down one slot. Example:
        ' contamapa 3, numero 0: frmMapa(0)=frmMapa(1), frmMapa(1)=frmMapa(2), and the loop stops
        ' at numero 2.
        While numero < contamapa - 1
            mdlGlobal.frmMapa(numero) = mdlGlobal.frmMapa(numero + 1)
            ' Each moved window and both of its legends are renumbered so their indice matches the
            ' new array slot; the handlers above use Current.indice to find a window in frmMapa.
            mdlGlobal.frmMapa(numero).indice = numero
            mdlGlobal.frmMapa(numero).Legenda1.indice = numero
            mdlGlobal.frmMapa(numero).Legenda2.indice = numero
            numero += 1
        End While
        ' The freed last slot is cleared, so the old last entry is not held twice.
        mdlGlobal.frmMapa(numero) = Nothing
        contamapa -= 1
        ' When the last map window is gone, semMapas runs.
        If contamapa = 0 Then
            semMapas()
        End If
    End Sub

    ''' <summary>
    ''' Fills the msg table by fixed index; other code refers to entries only by number, as the move
    ''' menus do with msg(22) and msg(23), so changing an index breaks those callers.
    ''' </summary>
    Sub inicializaMensagens()
        msg(0) = "Error"
        msg(1) = "EvtaRa is already in use."
        msg(2) = "The license file is not valid or is damaged. Contact EvtaRa support."
        msg(3) = "The license file is not found. Contact EvtaRa support."
        msg(4) = "Map"
        msg(5) = "Map1"
        '(FRMPRINCIPAL)
        msg(6) = "Workspace has been changed. Do you want to save changes before leaving ?"
        msg(7) = "EvtaRa - New Workspace"
        msg(8) = "Workspace has been changed. Do you want to save changes before leaving ?"
        msg(9) = "Do you want to close EvtaRa ?"
        msg(10) = "This is an Evaluation Version. To continue using, buy EvtaRa at www.mapvendor.example/buy"
        msg(11) = "New Workspace"
        msg(12) = "The file extension is not valid"
        msg(13) = "This is an Evaluation Version. To continue using, buy EvtaRa at www.mapvendor.example/buy"
        msg(14) = "The file selected is not a valid Privilia Workspace"
        msg(15) = "Workspace has been changed. Do you want to save changes before leaving ?"
        msg(16) = "This is an Evaluation Version. To continue using, buy EvtaRa at www.mapvendor.example/buy"
        msg(17) = "The file extension is not valid"
        msg(18) = "You have used the maximum quantity of Map Window available"
        msg(19) = "Scale Range"
        '(FRMPRINCIPAL)
        msg(20) = "Move Top"

        msg(21) = "Move Up"
        msg(22) = "Move Down"
        msg(23) = "Move Bottom"
        '(FRMPRINCIPAL)
        msg(24) = "Restart the software to update the change"
        msg(25) = "EvtaRa will not be started because the system date was changed."
        msg(26) = "License expired in "
        msg(27) = "EvtaRa license will expire in "
        msg(28) = "day(s)."
        msg(29) = "The software evaluation period finishes today. Contact Privilia to buy the license."
        ' Entries 30 and 31 are the two messages for a theme without a data table and for no
        ' active theme in the legend.
        msg(30) = "There is no data table for the active theme selected in the legend."
        msg(31) = "There is no active theme selected in the legend."
        ' Entries 32 to 34 are yes/no warnings for the export checks; 34 combines the size and
        ' coordinate cases of 32 and 33, and 35 is the message that stops the export.
        msg(32) = "The selected theme will result in a very big KML file. Do you really want to continue?"
        msg(33) = "The coordinate system of the selected theme is not compatible with Google Earth. Do you really want to continue?"
        msg(34) = "The selected theme will result in a very big KML file and the coordinate system is not compatible with Google Earth. Do you really want to continue?"
        msg(35) = "The type of the selected theme cannot be exported to Google Earth."

    End Sub


End Class
