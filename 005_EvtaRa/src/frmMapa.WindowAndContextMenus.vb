' Code-behind for one map window's menus and the status of the main form's controls. Context-menu
' handlers either run the matching window-menu handler or the legend's, or first clear the tool
' selection and tick the same tool in the window menu, context menu and main toolbar so all three
' agree. refrescastatus, habilitarActive, desabilitarActive and checarActive read the shared
' TemaAtivo index and the ptema array to turn commands on or off. habilitarClears does the same
' for the drawing-clear commands, using the shape counters. Every user-facing text comes from the
' msg table, so iniciaMensagens must run before any handler that shows a message.
Imports MapObjectsLT2

Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each layout handler acts on the parent form's child windows as a group, not only on this map
    ''' window.
    ''' </summary>
    Private Sub mnCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCascade.Activate
        Call Me.frmPrincipal.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnHorizont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnHorizont.Activate
        Call Me.frmPrincipal.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnVert.Activate
        Call Me.frmPrincipal.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClose.Activate
        Me.Close()
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string both on Cancel and on an empty entry, so either one leaves
    ''' the caption unchanged. A name over 100 characters only shows a warning and keeps the old
    ''' caption. ativacao runs in every case, even when nothing changed.
    ''' </summary>
    Sub mnWindowName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnWindowName.Activate
        Dim nome As String

        nome = InputBox(msg(19), "EvtaRa", Me.Text)

        If nome <> "" Then

            If nome.Length > 100 Then
                MsgBox(msg(20), MsgBoxStyle.Exclamation, msg(0))
            Else
                Me.Text = nome
            End If
        End If

        Call Me.ativacao()
    End Sub

    ''' <summary>
    ''' Undo, Full Extent, Legend and Scale are one-shot commands, so these context entries just
    ''' forward to the window-menu handler and change no tool checks.
    ''' </summary>
    Private Sub mnUndoViewCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnUndoViewCC.Activate
        Call mnUndo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Tool entries first clear every tool check through DesmarcarBotoes, then tick the window
    ''' menu, the context menu and the toolbar button before running the tool. Without the clear
    ''' step, two tools could appear checked at once.
    ''' </summary>
    Private Sub mnInformationCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnInformationCC.Activate
        Call Me.frmPrincipal.DesmarcarBotoes()
        mnInformation.Checked = True
        mnInformationCC.Checked = True
        Me.frmPrincipal.mnbInfo.Checked = True
        Call mnInformation_Click(sender, e)
    End Sub

    Private Sub mnZoomInCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomInCC.Activate
        Call Me.frmPrincipal.DesmarcarBotoes()
        mnZoomIn.Checked = True
        mnZoomInCC.Checked = True
        Me.frmPrincipal.mnbZoomIn.Checked = True
        Call mnZoomIn_Click(sender, e)
    End Sub

    Private Sub mnZoomOutCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomOutCC.Activate
        Call Me.frmPrincipal.DesmarcarBotoes()
        mnZoomOut.Checked = True
        mnZoomOutCC.Checked = True
        Me.frmPrincipal.mnbZoomOut.Checked = True
        Call mnZoomOut_Click(sender, e)
    End Sub

    Private Sub mnMoveMapCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMoveMapCC.Activate
        Call Me.frmPrincipal.DesmarcarBotoes()
        mnMoveMap.Checked = True
        mnMoveMapCC.Checked = True
        Me.frmPrincipal.mnbMoveMap.Checked = True
        Call mnMoveMap_Click(sender, e)
    End Sub

    Private Sub mnFullExtentCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnFullExtentCC.Activate
        Call mnFullExtent_Click(sender, e)
    End Sub
    Private Sub mnZoomClickCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnZoomClickCC.Activate
        Call Me.frmPrincipal.DesmarcarBotoes()
        mnZoomByClick.Checked = True
        mnZoomClickCC.Checked = True
        Me.frmPrincipal.mnbZoombyclick.Checked = True
        Call mnZoomByClick_Click(sender, e)
    End Sub

    Private Sub mnLegendCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLegendCC.Activate
        Call mnLegend_Click(sender, e)
    End Sub

    Private Sub mnScaleCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScaleCC.Activate
        Call mnScale_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The layer commands are handled by the legend control, so the same sender and event arguments
    ''' are passed straight to it.
    ''' </summary>
    Private Sub mnAddLayerCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAddLayerCC.Activate
        Call Legenda1.mnaddlayer_Click(sender, e)
    End Sub

    Private Sub mnRemoveLayerCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRemoveLayerCC.Activate
        Call Legenda1.mnremovelayer_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Prints the image in Print_Form at the top-left margin of the default page settings.
    ''' HasMorePages is never set, so the job always ends after this one page.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, _
                        ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim x As Single = PrintDocument1.DefaultPageSettings.Margins.Left
        Dim y As Single = PrintDocument1.DefaultPageSettings.Margins.Top
        e.Graphics.DrawImage(Print_Form, x, y)

    End Sub

    ''' <summary>
    ''' The Escape button returns to the pointer tool, using the same clear-then-tick sequence as
    ''' the context-menu tool entries.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btESC.Click
        Call Me.frmPrincipal.DesmarcarBotoes()
        Me.frmPrincipal.mnbPointer.Checked = True
        mnPointer.Checked = True
        Call mnPointer_Click(sender, e)
    End Sub

    Private Sub mnAddImageCC_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddImageCC.Activate
        Call Legenda1.mnAddImage_Click(sender, e)

    End Sub

    Public Sub mnAddQuery_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddQuery.Activate
        Call Legenda1.mnAddQuery_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each tick adds one to time until it reaches 20, then the next tick stops the timer and
    ''' switches the map action to "INFO". For example, if time starts at 0, ticks 1 to 20 raise it
    ''' to 20 and tick 21 makes the switch.
    ''' </summary>
    Private Sub Tempo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tempo.Tick
        If time < 20 Then
            time += 1
        Else
            Tempo.Enabled = False
            strMapaAcao = "INFO"
        End If
    End Sub

    ''' <summary>
    ''' Uses the same counting as Tempo_Tick but with its own counter, time2. When the count is
    ''' reached, naopiscar is cleared and the timer stops.
    ''' </summary>
    Private Sub Tempo2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tempo2.Tick
        If time2 < 20 Then
            time2 += 1
        Else
            Tempo2.Enabled = False
            naopiscar = False
        End If
    End Sub

    Private Sub Map1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Map1.DblClick
        If strMapaAcao = "INFO" Then


        End If
    End Sub

    ''' <summary>
    ''' Does nothing while movendoTema is set, so the controls keep their current state during a
    ''' theme move. Otherwise TemaAtivo decides the path: a value of -1 or lower means no active
    ''' theme, and everything is disabled.
    ''' </summary>
    Public Sub refrescastatus()
        If movendoTema = False Then
            If TemaAtivo > -1 Then
                Call habilitarActive()
            Else
                Call desabilitarActive()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Callers must make sure TemaAtivo is at least 0, because the first line already indexes ptema
    ''' with it. refrescastatus checks this before calling.
    ''' </summary>
    Public Sub habilitarActive()

        Me.frmPrincipal.sbpTema.Text = msg(21) & ptema(TemaAtivo).NomeLegenda
        Me.frmPrincipal.sbpTema.ToolTipText = Me.frmPrincipal.sbpTema.Text

        Me.frmPrincipal.mnbExportGoogle.Enabled = True
        Me.frmPrincipal.mnbDisplay.Enabled = True
        Me.frmPrincipal.mnbByScale.Enabled = True
        Me.frmPrincipal.mnbScaleRange.Enabled = True
        Me.frmPrincipal.mnbPropertiesLeg.Enabled = True
        Me.frmPrincipal.mnbZoomActive.Enabled = True
        Me.frmPrincipal.mnbMoveTheme.Enabled = True

        Me.frmPrincipal.mnbRemoveLayer.Enabled = True

        Me.frmPrincipal.mnbMoveTheme.Enabled = True
        Me.frmPrincipal.btMoveTheme.Enabled = True
        Me.frmPrincipal.mnbSetMaximum.Enabled = True
        Me.frmPrincipal.mnbSetMinimum.Enabled = True
        Me.frmPrincipal.mnbClikAnnotation.Enabled = True
        Me.frmPrincipal.mnbThemeAnn.Enabled = True

        ' The legend's first item is the top of the list, so it cannot move up and its up and top
        ' commands are turned off. The last item cannot move down. With a single item, both groups
        ' are turned off. If the legend is empty, these commands keep their previous state.
        If Legenda1.ListView1.Items.Count > 0 Then
            If Legenda1.ListView1.Items.Item(0).Selected = True Then
                Me.frmPrincipal.mnbMoveTop.Enabled = False
                Me.frmPrincipal.mnbMoveUp.Enabled = False
                Me.frmPrincipal.mnbMoveTopB.Enabled = False
                Me.frmPrincipal.mnbMoveUpB.Enabled = False
            Else
                Me.frmPrincipal.mnbMoveUp.Enabled = True
                Me.frmPrincipal.mnbMoveTop.Enabled = True
                Me.frmPrincipal.mnbMoveUpB.Enabled = True
                Me.frmPrincipal.mnbMoveTopB.Enabled = True


            End If

            If Legenda1.ListView1.Items.Item(Legenda1.ListView1.Items.Count - 1).Selected = True Then
                Me.frmPrincipal.mnbMoveDown.Enabled = False
                Me.frmPrincipal.mnbMoveBottom.Enabled = False
                Me.frmPrincipal.mnbMoveDownB.Enabled = False
                Me.frmPrincipal.mnbMoveBottomB.Enabled = False
            Else
                Me.frmPrincipal.mnbMoveDown.Enabled = True
                Me.frmPrincipal.mnbMoveBottom.Enabled = True
                Me.frmPrincipal.mnbMoveDownB.Enabled = True
                Me.frmPrincipal.mnbMoveBottomB.Enabled = True
            End If
        End If
        ' The move-theme button shows one of several images. When the command its current image
        ' stands for was just disabled, the image is switched to another one, based on whether
        ' MoveTopB or MoveDownB is still enabled. For example, image 68 with the top item selected
        ' becomes 67.
        Select Case Me.frmPrincipal.btMoveTheme.ImageIndex

            Case 68
                If Me.frmPrincipal.mnbMoveTopB.Enabled = False Then
                    Me.frmPrincipal.btMoveTheme.ImageIndex = 67
                End If
            Case 69
                If Me.frmPrincipal.mnbMoveTopB.Enabled = False Then
                    Me.frmPrincipal.btMoveTheme.ImageIndex = 67
                End If
            Case 67
                If Me.frmPrincipal.mnbMoveDownB.Enabled = False Then
                    Me.frmPrincipal.btMoveTheme.ImageIndex = 69
                End If
            Case 66
                If Me.frmPrincipal.mnbMoveDownB.Enabled = False Then
                    Me.frmPrincipal.btMoveTheme.ImageIndex = 69
                End If
        End Select


        ' The rules depend on the theme's category. "TEMATICO" enables See and Label unless the
        ' thematic type is "DOT". "TEXTO" disables both. "IMAGEM" disables Label and leaves See as
        ' it was. Any other category enables Label and disables See.
        If ptema(Me.TemaAtivo).Tipoprivilia = "TEMATICO" Then 'tematico
            If ptema(Me.TemaAtivo).TipoTematico <> "DOT" Then
                Me.frmPrincipal.mnbSee.Enabled = True
                Me.frmPrincipal.mnbLabel.Enabled = True

            Else
                Me.frmPrincipal.mnbSee.Enabled = False
                Me.frmPrincipal.mnbLabel.Enabled = False

            End If


        ElseIf ptema(Me.TemaAtivo).Tipoprivilia = "IMAGEM" Then 'imagem
            Me.frmPrincipal.mnbLabel.Enabled = False


        ElseIf ptema(Me.TemaAtivo).Tipoprivilia = "TEXTO" Then
            Me.frmPrincipal.mnbLabel.Enabled = False
            Me.frmPrincipal.mnbSee.Enabled = False
        Else

            Me.frmPrincipal.mnbLabel.Enabled = True
            Me.frmPrincipal.mnbSee.Enabled = False
        End If

        ' checarActive then syncs the check marks, the field combo and the colour palette with the
        ' active theme.
        Call checarActive()

    End Sub

    ''' <summary>
    ''' Clears both the enabled state and the check marks, so no stale tick is left when a theme is
    ''' later selected. It also empties the field combo and turns off the palette.
    ''' </summary>
    Public Sub desabilitarActive()

        Me.frmPrincipal.mnbClikAnnotation.Enabled = False
        Me.frmPrincipal.mnbThemeAnn.Enabled = False

        Me.frmPrincipal.sbpTema.Text = msg(22)
        Me.frmPrincipal.sbpTema.ToolTipText = Me.frmPrincipal.sbpTema.Text

        Me.frmPrincipal.mnbExportGoogle.Enabled = False
        Me.frmPrincipal.mnbSee.Enabled = False
        Me.frmPrincipal.mnbDisplay.Enabled = False
        Me.frmPrincipal.mnbByScale.Enabled = False
        Me.frmPrincipal.mnbLabel.Enabled = False
        Me.frmPrincipal.mnbScaleRange.Enabled = False
        Me.frmPrincipal.mnbPropertiesLeg.Enabled = False
        Me.frmPrincipal.mnbZoomActive.Enabled = False
        Me.frmPrincipal.mnbMoveTheme.Enabled = False
        Me.frmPrincipal.mnbRemoveLayer.Enabled = False
        Me.frmPrincipal.mnbMoveTheme.Enabled = False
        Me.frmPrincipal.btMoveTheme.Enabled = False

        Me.frmPrincipal.mnbSee.Checked = False
        Me.frmPrincipal.mnbDisplay.Checked = False
        Me.frmPrincipal.mnbByScale.Checked = False
        Me.frmPrincipal.mnbLabel.Checked = False
        Me.frmPrincipal.mnbScaleRange.Checked = False
        Me.frmPrincipal.mnbPropertiesLeg.Checked = False
        Me.frmPrincipal.mnbZoomActive.Checked = False
        Me.frmPrincipal.mnbMoveTheme.Checked = False
        Me.frmPrincipal.mnbSetMaximum.Enabled = False
        Me.frmPrincipal.mnbSetMinimum.Enabled = False

        Me.frmPrincipal.cbCampoItem.Items.Clear()
        Me.frmPrincipal.cbCampoItem.ControlText = ""
        Me.frmPrincipal.toolbarPalleteColor.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the field combo from scratch every time, so switching themes never leaves fields
    ''' from the previous theme. If TemaAtivo is -1, it only clears the combo.
    ''' </summary>
    Public Sub checarActive()
        Dim X As Integer

        Me.frmPrincipal.cbCampoItem.Items.Clear()
        Me.frmPrincipal.cbCampoItem.ControlText = ""
        If TemaAtivo > -1 Then
            If ptema(TemaAtivo).blnTema = True Then
                Me.frmPrincipal.mnbDisplay.Checked = True
            Else
                Me.frmPrincipal.mnbDisplay.Checked = False
            End If

            If ptema(TemaAtivo).blnTemaE = True Then
                Me.frmPrincipal.mnbByScale.Checked = True
            Else
                Me.frmPrincipal.mnbByScale.Checked = False
            End If

            If ptema(TemaAtivo).blnLabel = True Then
                Me.frmPrincipal.mnbLabel.Checked = True
            Else
                Me.frmPrincipal.mnbLabel.Checked = False
            End If


            ''COMBO CAMPOS
            If ptema(TemaAtivo).Tipo <> "IMAGEM" Then


                For X = 0 To ptema(TemaAtivo).pTema.Records.TableDesc.FieldCount - 1
                    Me.frmPrincipal.cbCampoItem.Items.Add(ptema(TemaAtivo).pTema.Records.TableDesc.FieldName(CShort(X)))

                Next
                Me.frmPrincipal.cbCampoItem.ControlText = CStr(Me.frmPrincipal.cbCampoItem.Items.Item(0))


            Else
                Me.frmPrincipal.toolbarCampo.Visible = False
                Me.frmPrincipal.mnbThemeAnn.Enabled = False
                Me.frmPrincipal.mnbClikAnnotation.Enabled = False

            End If

            ' The palette is enabled only for "NORMAL" or "QUERY" themes.
            If ptema(TemaAtivo).Tipoprivilia = "NORMAL" Or ptema(TemaAtivo).Tipoprivilia = "QUERY" Then
                Me.frmPrincipal.toolbarPalleteColor.Enabled = True

                ' Line shapes have no outline to colour. If Outline was the selected button, the
                ' selection moves to Fill before Outline is disabled, so a disabled button is
                ' never left as the selected one.
                If ptema(TemaAtivo).pTema.ShapeType = ShapeTypeConstants.moShapeTypeLine Then ' line
                    If Me.frmPrincipal.btOutline.Checked Then
                        Me.frmPrincipal.btFill.Checked = True
                        Me.frmPrincipal.btOutline.Checked = False
                    End If
                    Me.frmPrincipal.btOutline.Enabled = False

                Else
                    Me.frmPrincipal.btOutline.Enabled = True
                End If
            Else
                Me.frmPrincipal.toolbarPalleteColor.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores the cursor saved in cur and resets the drawing state to 0 when the user cancels a
    ''' drawing.
    ''' </summary>
    Private Sub Map1_DrawingCanceled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Map1.DrawingCanceled
        Map1.MousePointer = cur

        drawning = 0
    End Sub

    ''' <summary>
    ''' Clears the ativo flag on every open map form, the first contamapa entries of the shared
    ''' array. It does nothing if contamapa is 0.
    ''' </summary>
    Public Sub desativar()
        For i As Integer = 0 To mdlGlobal.contamapa - 1
            mdlGlobal.frmMapa(i).ativo = False
        Next

    End Sub

    ''' <summary>
    ''' The legend, the active theme index and the status are reset before the question is asked.
    ''' Answering No cancels the close but does not bring these back. The question is shown only
    ''' when fechar is set.
    ''' </summary>
    Private Sub frmMapa_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Legenda1.desativa()
        TemaAtivo = -1
        IndiceLegendaAtivo = -1

        refrescastatus()

        If fechar = True Then
            If MessageBox.Show(msg(23), "EvtaRa", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Each check enables a menu item and its toolbar twin together. Measure and radius are enabled
    ''' when their object exists; circles, rectangles, lines, texts and points are enabled when
    ''' their counter is not 0.
    ''' </summary>
    Public Sub habilitarClears()


        If linham Is Nothing Then
            Me.frmPrincipal.mnbResetMeasure.Enabled = False
            Me.frmPrincipal.mnbtResetMeasure.Enabled = False
        Else
            Me.frmPrincipal.mnbResetMeasure.Enabled = True
            Me.frmPrincipal.mnbtResetMeasure.Enabled = True
        End If

        If Raio Is Nothing Then
            Me.frmPrincipal.mnbResetRadius.Enabled = False
            Me.frmPrincipal.btmnResetRadius.Enabled = False
        Else
            Me.frmPrincipal.mnbResetRadius.Enabled = True
            Me.frmPrincipal.btmnResetRadius.Enabled = True
        End If

        If controlee = 0 Then
            Me.frmPrincipal.mnbClearCircle.Enabled = False
            Me.frmPrincipal.mnbtClearCircle.Enabled = False
        Else
            Me.frmPrincipal.mnbClearCircle.Enabled = True
            Me.frmPrincipal.mnbtClearCircle.Enabled = True
        End If


        If controler = 0 Then
            Me.frmPrincipal.mnbClearRect.Enabled = False
            Me.frmPrincipal.tbmnClearRect.Enabled = False
        Else
            Me.frmPrincipal.mnbClearRect.Enabled = True
            Me.frmPrincipal.tbmnClearRect.Enabled = True
        End If

        If controlel = 0 Then
            Me.frmPrincipal.mnbClearLine.Enabled = False
            Me.frmPrincipal.tbmnClearLine.Enabled = False
        Else
            Me.frmPrincipal.mnbClearLine.Enabled = True
            Me.frmPrincipal.tbmnClearLine.Enabled = True
        End If

        If controlet = 0 Then
            Me.frmPrincipal.mnbClearText.Enabled = False
            Me.frmPrincipal.btmnClearText.Enabled = False
        Else
            Me.frmPrincipal.mnbClearText.Enabled = True
            Me.frmPrincipal.btmnClearText.Enabled = True
        End If

        If controlep = 0 Then
            Me.frmPrincipal.mnbClearPoint.Enabled = False
            Me.frmPrincipal.tbmnClearTextPoint.Enabled = False
        Else
            Me.frmPrincipal.mnbClearPoint.Enabled = True
            Me.frmPrincipal.tbmnClearTextPoint.Enabled = True
        End If
        ' Every call also marks the workspace as changed and enables Save, even when nothing can
        ' be cleared.
        mdlGlobal.Arquivo.salvarsimnao = True
        Me.frmPrincipal.mnbSaveWorkspace.Enabled = True

    End Sub

    ''' <summary>
    ''' Unlike habilitarClears, this disables all seven pairs without checking anything and leaves
    ''' the save state unchanged.
    ''' </summary>
    Public Sub desabilitarClears()


        Me.frmPrincipal.mnbResetMeasure.Enabled = False
        Me.frmPrincipal.mnbResetRadius.Enabled = False
        Me.frmPrincipal.mnbClearCircle.Enabled = False
        Me.frmPrincipal.mnbClearRect.Enabled = False
        Me.frmPrincipal.mnbClearLine.Enabled = False
        Me.frmPrincipal.mnbClearPoint.Enabled = False
        Me.frmPrincipal.mnbClearText.Enabled = False

        Me.frmPrincipal.mnbtResetMeasure.Enabled = False
        Me.frmPrincipal.btmnResetRadius.Enabled = False
        Me.frmPrincipal.mnbtClearCircle.Enabled = False
        Me.frmPrincipal.tbmnClearRect.Enabled = False
        Me.frmPrincipal.tbmnClearLine.Enabled = False
        Me.frmPrincipal.tbmnClearTextPoint.Enabled = False
        Me.frmPrincipal.btmnClearText.Enabled = False

    End Sub

    Public Sub habilitaSalvar()
        Me.frmPrincipal.mnbSaveWorkspace.Enabled = True
    End Sub


    ''' <summary>
    ''' Fills msg entries 0 to 27 by index. The handlers here use 0, 19, 20, 21, 22 and 23, so the
    ''' table must be filled before they run. Some entries share the same text under different
    ''' indexes.
    ''' </summary>
    Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "Radius"
        msg(2) = "Radius: "
        msg(3) = "Measure"
        msg(4) = "Measure: "
        msg(5) = "Current Map: "
        msg(6) = "Scale  1 : "
        msg(7) = "There is no active theme selected in the legend."
        msg(8) = "There is no active theme selected in the legend."
        msg(9) = "Measure: "
        msg(10) = "You cannot draw more than one hundred rectangles"
        msg(11) = "You cannot draw more than one hundred circles"
        msg(12) = "You cannot draw more than one hundred lines"
        msg(13) = "You cannot insert more than one hundred texts"
        msg(14) = "Radius: "
        msg(15) = "Point Text Properties"
        msg(16) = "You cannot insert more than one hundred points"
        msg(17) = "Measure"
        msg(18) = "Radius"
        msg(19) = "Window Name"
        msg(20) = "The Window Name length is too large"
        msg(21) = "Active Theme: "
        msg(22) = "Active Theme not selected"
        msg(23) = "Do you realy want to close these window map?"
        msg(24) = "Invalid Coordinates"
        msg(25) = "You cannot save more than twenty extents"
        msg(26) = "Extent Name"
        msg(27) = "Extent"


    End Sub

End Class
