' Keeps the map form's user-facing text and its view history in step. traduz fills the msg array
' and the form's captions from a translation table, and later methods use msg entries as prompts.
' Redo moves forward through the ten-slot ZoomRedo list using the cursor contazoomredo, and
' atualizaRedoUndo works out from that cursor which undo and redo commands on frmPrincipal are
' enabled. A second list of up to twenty named extents lives in arrayRect, with controleEnvolvente
' as its count. Saving and removing entries both end in atualizaMenuExtent, which rebuilds the
' recover menu from that list.
Imports MapObjectsLT2

Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one column, chosen by coluna(0), of a Traducao table into msg and the control
    ''' captions. The table's row order must match these assignments: rows 0–23 go to
    ''' msg(0)–msg(23), rows 24–120 go to controls and the form title, and rows 121–124 go to
    ''' msg(24)–msg(27).
    ''' </summary>
    Sub traduz()
        Dim t As Traducao
        t = New Traducao(16)
        With t
            ' When the table did not load, every caption and msg entry keeps the value it had
            ' before.
            If .ok = True Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                ' A trailing space is added to some entries so that a value can be appended
                ' straight after them.
                msg(2) = .Linhas(2)(.coluna(0)) & " "
                msg(3) = .Linhas(3)(.coluna(0))
                msg(4) = .Linhas(4)(.coluna(0)) & " "
                msg(5) = .Linhas(5)(.coluna(0)) & " "
                msg(6) = .Linhas(6)(.coluna(0)) & " "
                msg(7) = .Linhas(7)(.coluna(0))
                msg(8) = .Linhas(8)(.coluna(0))
                msg(9) = .Linhas(9)(.coluna(0)) & " "
                msg(10) = .Linhas(10)(.coluna(0))
                msg(11) = .Linhas(11)(.coluna(0))
                msg(12) = .Linhas(12)(.coluna(0))
                msg(13) = .Linhas(13)(.coluna(0))
                msg(14) = .Linhas(14)(.coluna(0)) & " "
                msg(15) = .Linhas(15)(.coluna(0))
                msg(16) = .Linhas(16)(.coluna(0))
                msg(17) = .Linhas(17)(.coluna(0))
                msg(18) = .Linhas(18)(.coluna(0))
                msg(19) = .Linhas(19)(.coluna(0))
                msg(20) = .Linhas(20)(.coluna(0))
                msg(21) = .Linhas(21)(.coluna(0)) & " "
                msg(22) = .Linhas(22)(.coluna(0))
                msg(23) = .Linhas(23)(.coluna(0))
                Me.ContextMenuBar.Text = .Linhas(24)(.coluna(0))
                Me.dlgSalvarImagem.Title = .Linhas(25)(.coluna(0))
                Me.LabelEscala.Text = .Linhas(26)(.coluna(0))
                Me.LabelEscala2.Text = .Linhas(27)(.coluna(0))
                Me.LabelLegenda.Text = .Linhas(28)(.coluna(0))
                Me.LabelMoveLegend.Text = .Linhas(29)(.coluna(0))
                Me.MapContext.Text = .Linhas(30)(.coluna(0))

                Me.MenuButtonItem1.Text = .Linhas(31)(.coluna(0))
                Me.MenuButtonItem2.Text = .Linhas(32)(.coluna(0))
                Me.MenuItem23.Text = .Linhas(33)(.coluna(0))
                Me.MenuItem24.Text = .Linhas(34)(.coluna(0))
                Me.MenuItem25.Text = .Linhas(35)(.coluna(0))
                Me.MenuItem26.Text = .Linhas(36)(.coluna(0))
                Me.MenuItem28.Text = .Linhas(37)(.coluna(0))
                Me.MenuItem29.Text = .Linhas(38)(.coluna(0))
                Me.MenuItem31.Text = .Linhas(39)(.coluna(0))
                Me.mnAbout.Text = .Linhas(40)(.coluna(0))
                Me.mnAddImage.Text = .Linhas(41)(.coluna(0))
                Me.mnAddImageCC.Text = .Linhas(42)(.coluna(0))
                Me.mnAddLabel.Text = .Linhas(43)(.coluna(0))
                Me.mnAddLayer.Text = .Linhas(44)(.coluna(0))
                Me.mnAddLayerC.Text = .Linhas(45)(.coluna(0))
                Me.mnAddLayerCC.Text = .Linhas(46)(.coluna(0))
                Me.mnAddQuery.Text = .Linhas(47)(.coluna(0))
                Me.mnCascade.Text = .Linhas(48)(.coluna(0))
                Me.mnCircle.Text = .Linhas(49)(.coluna(0))
                Me.mnClearAll.Text = .Linhas(50)(.coluna(0))
                Me.mnClearCircle.Text = .Linhas(51)(.coluna(0))
                Me.mnClearLine.Text = .Linhas(52)(.coluna(0))
                Me.mnClearPoint.Text = .Linhas(53)(.coluna(0))
                Me.mnClearRect.Text = .Linhas(54)(.coluna(0))
                Me.mnClearText.Text = .Linhas(55)(.coluna(0))
                Me.mnClose.Text = .Linhas(56)(.coluna(0))
                Me.mnConection.Text = .Linhas(57)(.coluna(0))
                Me.mnCopy.Text = .Linhas(58)(.coluna(0))
                Me.mnExit.Text = .Linhas(59)(.coluna(0))
                Me.mnExport.Text = .Linhas(60)(.coluna(0))
                Me.mnFile.Text = .Linhas(61)(.coluna(0))
                Me.mnFullExtent.Text = .Linhas(62)(.coluna(0))
                Me.mnFullExtentC.Text = .Linhas(63)(.coluna(0))
                Me.mnFullExtentCC.Text = .Linhas(64)(.coluna(0))
                Me.mnHelp.Text = .Linhas(65)(.coluna(0))
                Me.mnHelpTopics.Text = .Linhas(66)(.coluna(0))
                Me.mnHorizont.Text = .Linhas(67)(.coluna(0))
                Me.mnInfoC.Text = .Linhas(68)(.coluna(0))
                Me.mnInformation.Text = .Linhas(69)(.coluna(0))
                Me.mnInformationCC.Text = .Linhas(70)(.coluna(0))
                Me.mnInsert.Text = .Linhas(71)(.coluna(0))
                Me.mnLegend.Text = .Linhas(72)(.coluna(0))
                Me.mnLegendC.Text = .Linhas(73)(.coluna(0))
                Me.mnLegendCC.Text = .Linhas(74)(.coluna(0))
                Me.mnLine.Text = .Linhas(75)(.coluna(0))
                Me.mnMeasure.Text = .Linhas(76)(.coluna(0))
                Me.mnMoveMap.Text = .Linhas(77)(.coluna(0))
                Me.mnMoveMapC.Text = .Linhas(78)(.coluna(0))
                Me.mnMoveMapCC.Text = .Linhas(79)(.coluna(0))
                Me.mnNewConection.Text = .Linhas(80)(.coluna(0))
                Me.mnNewMap.Text = .Linhas(81)(.coluna(0))
                Me.mnOpenMap.Text = .Linhas(82)(.coluna(0))
                Me.mnPoint.Text = .Linhas(83)(.coluna(0))
                Me.mnPointer.Text = .Linhas(84)(.coluna(0))
                Me.mnPrintMap.Text = .Linhas(85)(.coluna(0))
                Me.mnPrintPreview.Text = .Linhas(86)(.coluna(0))
                Me.mnPrintSetup.Text = .Linhas(87)(.coluna(0))
                Me.mnPrintVetorial.Text = .Linhas(88)(.coluna(0))
                Me.mnProperties.Text = .Linhas(89)(.coluna(0))
                Me.mnPropertiesCC.Text = .Linhas(90)(.coluna(0))
                Me.mnRadius.Text = .Linhas(91)(.coluna(0))
                Me.mnRect.Text = .Linhas(92)(.coluna(0))
                Me.mnRemoveLayer.Text = .Linhas(93)(.coluna(0))
                Me.mnRemoveLayerC.Text = .Linhas(94)(.coluna(0))
                Me.mnRemoveLayerCC.Text = .Linhas(95)(.coluna(0))
                Me.mnResetMeasure.Text = .Linhas(96)(.coluna(0))
                Me.mnResetRadius.Text = .Linhas(97)(.coluna(0))
                Me.mnSaveMap.Text = .Linhas(98)(.coluna(0))
                Me.mnScale.Text = .Linhas(99)(.coluna(0))
                Me.mnScaleC.Text = .Linhas(100)(.coluna(0))
                Me.mnScaleCC.Text = .Linhas(101)(.coluna(0))
                Me.mnText.Text = .Linhas(102)(.coluna(0))
                Me.mnToolbars.Text = .Linhas(103)(.coluna(0))
                Me.mnUndo.Text = .Linhas(104)(.coluna(0))
                Me.mnUndoViewC.Text = .Linhas(105)(.coluna(0))
                Me.mnUndoViewCC.Text = .Linhas(106)(.coluna(0))
                Me.mnVert.Text = .Linhas(107)(.coluna(0))
                Me.mnView.Text = .Linhas(108)(.coluna(0))
                Me.mnWindow.Text = .Linhas(109)(.coluna(0))
                Me.mnWindowName.Text = .Linhas(110)(.coluna(0))
                Me.mnZoomByClick.Text = .Linhas(111)(.coluna(0))
                Me.mnZoomClickC.Text = .Linhas(112)(.coluna(0))
                Me.mnZoomClickCC.Text = .Linhas(113)(.coluna(0))
                Me.mnZoomIn.Text = .Linhas(114)(.coluna(0))
                Me.mnZoomInC.Text = .Linhas(115)(.coluna(0))
                Me.mnZoomInCC.Text = .Linhas(116)(.coluna(0))
                Me.mnZoomOut.Text = .Linhas(117)(.coluna(0))
                Me.mnZoomOutC.Text = .Linhas(118)(.coluna(0))
                Me.mnZoomOutCC.Text = .Linhas(119)(.coluna(0))
                Me.Text = .Linhas(120)(.coluna(0))
                ' msg(25)–msg(27) are the full-list message, the name prompt and the default-name
                ' prefix used by guardaExtent.
                msg(24) = .Linhas(121)(.coluna(0))
                msg(25) = .Linhas(122)(.coluna(0))
                msg(26) = .Linhas(123)(.coluna(0))
                msg(27) = .Linhas(124)(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub


    ''' <summary>
    ''' Shows the next saved view after the cursor, then advances the cursor. For example, if
    ''' contazoomredo is 3, ZoomRedo(4) is applied and the cursor becomes 4. At 9 or 10 the slot
    ''' stays at 9, and the cursor stops at 10.
    ''' </summary>
    Sub Redo()
        Dim zoomapresentado As Integer
        If contazoomredo = 9 Or contazoomredo = 10 Then
            zoomapresentado = 9
        Else
            zoomapresentado = contazoomredo + 1
        End If
        ' An empty next slot means there is nothing to redo, so the extent, the cursor and the
        ' save state are all left unchanged.
        If (Not (ZoomRedo(zoomapresentado)) Is Nothing) Then
            Map1.Extent = ZoomRedo(zoomapresentado)
            If contazoomredo < 10 Then
                contazoomredo = contazoomredo + 1
            End If
            atualizaRedoUndo()
            ' A change of view marks the workspace as unsaved and enables the save command.
            mdlGlobal.Arquivo.salvarsimnao = True
            frmPrincipal.mnbSaveWorkspace.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the enabled state of the undo and redo commands from the cursor and the number of
    ''' filled leading slots in ZoomRedo.
    ''' </summary>
    Sub atualizaRedoUndo()
        Dim j As Integer
        Dim zoomapresentado As Integer
        ' zoomapresentado ends as the index of the first empty slot, or 10 when slots 0–9 are all
        ' filled. For example, if slots 0–4 are filled, it is 5.
        For j = 0 To 9
            If ZoomRedo(j) Is Nothing Then
                zoomapresentado = j
                Exit For
            Else
                zoomapresentado = 10
            End If
        Next j
        ' At position 0 nothing can be undone, and redo needs slot 1 to be filled.
        If contazoomredo = 0 Then
            If zoomapresentado > 1 And zoomapresentado <= 10 Then
                frmPrincipal.mnbRedoView.Enabled = True
            Else
                frmPrincipal.mnbRedoView.Enabled = False
            End If
            frmPrincipal.mnbUndoView.Enabled = False
        Else
            ' Redo is enabled only while a filled slot lies after the cursor. With 5 filled slots,
            ' a cursor of 3 enables redo (3 < 4) and a cursor of 4 disables it.
            If contazoomredo < zoomapresentado - 1 Then
                frmPrincipal.mnbRedoView.Enabled = True
            Else
                frmPrincipal.mnbRedoView.Enabled = False
            End If
            frmPrincipal.mnbUndoView.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the current map extent under a name the user types, into the next free arrayRect slot.
    ''' At most 20 entries are kept.
    ''' </summary>
    Sub guardaExtent()
        If controleEnvolvente < 20 Then
            Dim nome As String
            ' The suggested name is the msg(27) prefix followed by the slot index, for example the
            ' prefix followed by "0" for the first save.
            nome = InputBox(msg(26), , msg(27) & controleEnvolvente)
            ' InputBox returns an empty string on Cancel, so both Cancel and a blank name skip the
            ' save and leave the count unchanged.
            If nome <> "" Then
                arrayRect(controleEnvolvente).nome = nome
                arrayRect(controleEnvolvente).rect = Map1.Extent
                controleEnvolvente = controleEnvolvente + 1
                atualizaMenuExtent()
            End If
        Else
            MsgBox(msg(25))
        End If
    End Sub
    ''' <summary>
    ''' Restores the extent saved in arrayRect(i). Empty slots are ignored. Redoview runs before the
    ''' assignment, so it still sees the extent that is about to be replaced.
    ''' </summary>
    Sub recuperaExtent(ByVal i As Integer)
        If (Not arrayRect(i).rect Is Nothing) Then
            Redoview()
            Map1.Extent = arrayRect(i).rect
        End If
    End Sub
    ''' <summary>
    ''' Shows the first controleEnvolvente entries of mnRecoverExtent with their saved names and
    ''' hides the rest. The loop indexes items 0–19, so the menu must already hold at least 20
    ''' items.
    ''' </summary>
    Sub atualizaMenuExtent()
        If controleEnvolvente > 0 Then
            frmPrincipal.mnRecoverExtent.Visible = True
            frmPrincipal.mnbExtents.Visible = True
            frmPrincipal.btExtents.Visible = True
            Dim i As Integer
            For i = 0 To 19
                Dim nome As String
                nome = frmPrincipal.mnRecoverExtent.Items.Count
                If i < controleEnvolvente Then
                    nome = arrayRect(i).nome
                    frmPrincipal.mnRecoverExtent.Items(i).Text = arrayRect(i).nome
                    frmPrincipal.mnRecoverExtent.Items(i).Visible = True
                Else
                    frmPrincipal.mnRecoverExtent.Items(i).Visible = False
                End If
            Next i
        Else
            ' With no saved extents, the recover menu, its toolbar entry and its button are all
            ' hidden.
            frmPrincipal.mnRecoverExtent.Visible = False
            frmPrincipal.mnbExtents.Visible = False
            frmPrincipal.btExtents.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Removes entry numero by shifting the later entries down one place, then clears the slot left
    ''' free at the end. Example: with 3 entries and numero 0, slots 1 and 2 move to 0 and 1, the
    ''' loop leaves i at 2, slot 2 is cleared, and the count becomes 2.
    ''' </summary>
    Sub rearranjarExtents(ByVal numero As Integer)
        Dim i As Integer
        For i = numero To controleEnvolvente - 2
            arrayRect(i) = arrayRect(i + 1)
        Next i
        ' When numero is the last entry, the loop body never runs and i stays equal to numero, so
        ' that slot itself is cleared.
        arrayRect(i).rect = Nothing
        arrayRect(i).nome = ""
        controleEnvolvente = controleEnvolvente - 1
        atualizaMenuExtent()
    End Sub
    ''' <summary>
    ''' Opens frmExtents as a modal dialog for the current indice and disposes it once the dialog
    ''' closes.
    ''' </summary>
    Sub extents()
        Dim fr As frmExtents
        fr = New frmExtents
        fr.indice = indice
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the field combo with the column names of the active theme's records. It then selects
    ''' the first name, switches the map cursor and records "CLICK ANN" in strMapaAcao as the
    ''' pending map action.
    ''' </summary>
    Sub clickAnnotation()
        frmPrincipal.cbCampoItem.Items.Clear()
        ' A TemaAtivo of -1 means no active theme: the combo is left empty, and the cursor and
        ' action are not changed.
        If (TemaAtivo > -1) Then
            Dim j As Integer
            For j = 0 To ptema(TemaAtivo).pTema.Records.TableDesc.FieldCount - 1
                frmPrincipal.cbCampoItem.Items.Add(ptema(TemaAtivo).pTema.Records.TableDesc.FieldName(j))
            Next j
            frmPrincipal.cbCampoItem.ControlText = frmPrincipal.cbCampoItem.Items(0)
            Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moArrowQuestion
            strMapaAcao = "CLICK ANN"
        End If
    End Sub

End Class
