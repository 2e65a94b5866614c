' Applies the chosen language to the main form by reading translated strings from a Traducao
' object and copying them into the form's shared msg message array and into the captions,
' tooltips, dialog titles and help path of its toolbars, menus and status bar panels. The mapping
' is purely positional: each row index feeds one fixed target, so the row order of the translation
' source and the order of assignments here must stay in step. Nothing changes unless the Traducao
' object reports ok. traduz writes directly to msg, hp and every listed control, so it must run
' after all of them exist.
Option Strict Off
Option Explicit On 

Partial Public Class frmPrincipal
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every translated string in one pass. Calling it again re-reads the table and
    ''' overwrites the same targets, giving the same result if the table has not changed.
    ''' </summary>
    Sub traduz()
        ' The argument 18 is passed to the constructor unchanged; the rows and columns that Linhas
        ' and coluna expose are decided inside Traducao.
        Dim t As Traducao = New Traducao(18)
        With t
            ' When ok is False the whole block is skipped, so controls keep their designer texts
            ' and msg keeps any values set elsewhere. Once ok is True, every row index from 0 to
            ' 230 is read unconditionally, so the source must supply at least 231 rows or reading
            ' stops at the first missing index.
            If .ok = True Then ' se tem idioma em outra lingua
                ' Each value is the cell at row i and the column given by coluna(0). Rows 0 to 23
                ' fill msg(0) to msg(23) one-to-one; for example, row 5 goes to msg(5). With
                ' Option Strict Off, whatever Item returns is converted to String implicitly at
                ' run time rather than checked at compile time.
                msg(0) = .Linhas(0).Item(.coluna(0))
                msg(1) = .Linhas(1).Item(.coluna(0))
                msg(2) = .Linhas(2).Item(.coluna(0))
                msg(3) = .Linhas(3).Item(.coluna(0))
                msg(4) = .Linhas(4).Item(.coluna(0))
                msg(5) = .Linhas(5).Item(.coluna(0))
                msg(6) = .Linhas(6).Item(.coluna(0))
                msg(7) = .Linhas(7).Item(.coluna(0))
                msg(8) = .Linhas(8).Item(.coluna(0))
                msg(9) = .Linhas(9).Item(.coluna(0))
                msg(10) = .Linhas(10).Item(.coluna(0))
                msg(11) = .Linhas(11).Item(.coluna(0))
                msg(12) = .Linhas(12).Item(.coluna(0))
                msg(13) = .Linhas(13).Item(.coluna(0))
                msg(14) = .Linhas(14).Item(.coluna(0))
                msg(15) = .Linhas(15).Item(.coluna(0))
                msg(16) = .Linhas(16).Item(.coluna(0))
                msg(17) = .Linhas(17).Item(.coluna(0))
                msg(18) = .Linhas(18).Item(.coluna(0))
                msg(19) = .Linhas(19).Item(.coluna(0))
                msg(20) = .Linhas(20).Item(.coluna(0))
                msg(21) = .Linhas(21).Item(.coluna(0))
                msg(22) = .Linhas(22).Item(.coluna(0))
                msg(23) = .Linhas(23).Item(.coluna(0))
                ' From row 24 on, the rows switch from messages to control texts, mostly in pairs:
                ' a button tooltip followed by its matching menu item. Inserting or deleting one
                ' row in the source therefore shifts every later control by one.
                StatusBarPanel1.Text = .Linhas(24).Item(.coluna(0))
                StatusBarPanel1.ToolTipText = .Linhas(25).Item(.coluna(0))
                StatusBarPanel3.Text = .Linhas(26).Item(.coluna(0))
                StatusBarPanel3.ToolTipText = .Linhas(27).Item(.coluna(0))
                StatusBarPanel5.Text = .Linhas(28).Item(.coluna(0))
                StatusBarPanel5.ToolTipText = .Linhas(29).Item(.coluna(0))
                ' Each toolbar group starts with one row for the toolbar's own Text, followed by
                ' tooltip and menu rows for its buttons. The same layout recurs below for the
                ' active-theme, print, standard, connection, view and help toolbars.
                toolbarsInsert.Text = .Linhas(30).Item(.coluna(0))
                btMeasure.ToolTipText = .Linhas(31).Item(.coluna(0))
                mnbMeasure.Text = .Linhas(32).Item(.coluna(0))
                btRadius.ToolTipText = .Linhas(33).Item(.coluna(0))
                mnbRadius.Text = .Linhas(34).Item(.coluna(0))
                btText.ToolTipText = .Linhas(35).Item(.coluna(0))
                mnbText.Text = .Linhas(36).Item(.coluna(0))
                btCircle.ToolTipText = .Linhas(37).Item(.coluna(0))
                mnbCircle.Text = .Linhas(38).Item(.coluna(0))
                btRect.ToolTipText = .Linhas(39).Item(.coluna(0))
                mnbRect.Text = .Linhas(40).Item(.coluna(0))
                btLine.ToolTipText = .Linhas(41).Item(.coluna(0))
                mnbLine.Text = .Linhas(42).Item(.coluna(0))
                btPoint.ToolTipText = .Linhas(43).Item(.coluna(0))
                mnbPoint.Text = .Linhas(44).Item(.coluna(0))
                btClear.ToolTipText = .Linhas(45).Item(.coluna(0))
                ' Rows 46 to 53 label the clear items reached from the insert toolbar. The same
                ' actions appear again as main-menu items reading rows 168 to 175, so the two sets
                ' are translated separately and may differ.
                mnbtResetMeasure.Text = .Linhas(46).Item(.coluna(0))
                btmnResetRadius.Text = .Linhas(47).Item(.coluna(0))
                btmnClearText.Text = .Linhas(48).Item(.coluna(0))
                mnbtClearCircle.Text = .Linhas(49).Item(.coluna(0))
                tbmnClearRect.Text = .Linhas(50).Item(.coluna(0))
                tbmnClearLine.Text = .Linhas(51).Item(.coluna(0))
                tbmnClearTextPoint.Text = .Linhas(52).Item(.coluna(0))
                tbmnClearAll.Text = .Linhas(53).Item(.coluna(0))
                ToolBarActive.Text = .Linhas(54).Item(.coluna(0))
                btSee.ToolTipText = .Linhas(55).Item(.coluna(0))
                mnbSee.Text = .Linhas(56).Item(.coluna(0))
                btDisplay.ToolTipText = .Linhas(57).Item(.coluna(0))
                mnbDisplay.Text = .Linhas(58).Item(.coluna(0))
                btLabel.ToolTipText = .Linhas(59).Item(.coluna(0))
                mnbLabel.Text = .Linhas(60).Item(.coluna(0))
                btByScale.ToolTipText = .Linhas(61).Item(.coluna(0))
                mnbByScale.Text = .Linhas(62).Item(.coluna(0))
                btSetMaximum.ToolTipText = .Linhas(63).Item(.coluna(0))
                mnbSetMaximum.Text = .Linhas(64).Item(.coluna(0))
                btSetMinimum.ToolTipText = .Linhas(65).Item(.coluna(0))
                mnbSetMinimum.Text = .Linhas(66).Item(.coluna(0))
                btScaleRange.ToolTipText = .Linhas(67).Item(.coluna(0))
                mnbScaleRange.Text = .Linhas(68).Item(.coluna(0))
                btPropertiesLeg.ToolTipText = .Linhas(69).Item(.coluna(0))
                mnbPropertiesLeg.Text = .Linhas(70).Item(.coluna(0))
                btZoomActive.ToolTipText = .Linhas(71).Item(.coluna(0))
                mnbZoomActive.Text = .Linhas(72).Item(.coluna(0))
                btMoveTheme.ToolTipText = .Linhas(73).Item(.coluna(0))
                ' btMoveTheme has one tooltip row, but its dropdown takes four menu rows (74 to
                ' 77), breaking the two-row pairing used by the neighbouring buttons.
                mnbMoveTopB.Text = .Linhas(74).Item(.coluna(0))
                mnbMoveUpB.Text = .Linhas(75).Item(.coluna(0))
                mnbMoveDownB.Text = .Linhas(76).Item(.coluna(0))
                mnbMoveBottomB.Text = .Linhas(77).Item(.coluna(0))
                ' The print toolbar rows 78 to 86 follow the toolbar-name-then-pairs layout; for
                ' example, row 81 goes to the preview button's tooltip and row 82 to its menu
                ' item.
                toolbarsprint.Text = .Linhas(78).Item(.coluna(0))
                btPrintSetup.ToolTipText = .Linhas(79).Item(.coluna(0))
                mnbPrintSetup.Text = .Linhas(80).Item(.coluna(0))
                btPrintPreview.ToolTipText = .Linhas(81).Item(.coluna(0))
                mnbPrintPreview.Text = .Linhas(82).Item(.coluna(0))
                btPrintMap.ToolTipText = .Linhas(83).Item(.coluna(0))
                mnbPrintMap.Text = .Linhas(84).Item(.coluna(0))
                btPrintVetorial.ToolTipText = .Linhas(85).Item(.coluna(0))
                mnbPrintVetorial.Text = .Linhas(86).Item(.coluna(0))
                toolbarstandart.Text = .Linhas(87).Item(.coluna(0))
                btNewWorkspace.ToolTipText = .Linhas(88).Item(.coluna(0))
                mnbNewWorkspace.Text = .Linhas(89).Item(.coluna(0))
                btOpenMap.ToolTipText = .Linhas(90).Item(.coluna(0))
                mnbOpenWorkspace.Text = .Linhas(91).Item(.coluna(0))
                btSaveWorkspace.ToolTipText = .Linhas(92).Item(.coluna(0))
                mnbSaveWorkspace.Text = .Linhas(93).Item(.coluna(0))
                btSaveAs.ToolTipText = .Linhas(94).Item(.coluna(0))
                mnbSaveWorkspaceAs.Text = .Linhas(95).Item(.coluna(0))
                btCopy.ToolTipText = .Linhas(96).Item(.coluna(0))
                mnbCopy.Text = .Linhas(97).Item(.coluna(0))
                btExport.ToolTipText = .Linhas(98).Item(.coluna(0))
                mnbExport.Text = .Linhas(99).Item(.coluna(0))
                toolbarconection.Text = .Linhas(100).Item(.coluna(0))
                btAddLayer.ToolTipText = .Linhas(101).Item(.coluna(0))
                mnbAddLayer.Text = .Linhas(102).Item(.coluna(0))
                btAddImage.ToolTipText = .Linhas(103).Item(.coluna(0))
                mnbAddImage.Text = .Linhas(104).Item(.coluna(0))
                btAddLabel.ToolTipText = .Linhas(105).Item(.coluna(0))
                mnbAddLabel.Text = .Linhas(106).Item(.coluna(0))
                btAddQuery.ToolTipText = .Linhas(107).Item(.coluna(0))
                mnbAddQuery.Text = .Linhas(108).Item(.coluna(0))
                btAddThematic.ToolTipText = .Linhas(109).Item(.coluna(0))
                mnbAddThematic.Text = .Linhas(110).Item(.coluna(0))
                btRemoveLayer.ToolTipText = .Linhas(111).Item(.coluna(0))
                mnbRemoveLayer.Text = .Linhas(112).Item(.coluna(0))
                ' The view toolbar block runs from row 113 to row 135. After the toolbar name, it
                ' uses strict tooltip/menu pairs, so rows 114 and 115 both belong to undo.
                toolbarview.Text = .Linhas(113).Item(.coluna(0))
                btUndo.ToolTipText = .Linhas(114).Item(.coluna(0))
                mnbUndoView.Text = .Linhas(115).Item(.coluna(0))
                btInfo.ToolTipText = .Linhas(116).Item(.coluna(0))
                mnbInfo.Text = .Linhas(117).Item(.coluna(0))
                btPointer.ToolTipText = .Linhas(118).Item(.coluna(0))
                mnbPointer.Text = .Linhas(119).Item(.coluna(0))
                btZoomIn.ToolTipText = .Linhas(120).Item(.coluna(0))
                mnbZoomIn.Text = .Linhas(121).Item(.coluna(0))
                btZoomOut.ToolTipText = .Linhas(122).Item(.coluna(0))
                mnbZoomOut.Text = .Linhas(123).Item(.coluna(0))
                btMoveMap.ToolTipText = .Linhas(124).Item(.coluna(0))
                mnbMoveMap.Text = .Linhas(125).Item(.coluna(0))
                btFull.ToolTipText = .Linhas(126).Item(.coluna(0))
                mnbFull.Text = .Linhas(127).Item(.coluna(0))
                btZoombyClick.ToolTipText = .Linhas(128).Item(.coluna(0))
                mnbZoombyclick.Text = .Linhas(129).Item(.coluna(0))
                btLegend.ToolTipText = .Linhas(130).Item(.coluna(0))
                mnbLegend.Text = .Linhas(131).Item(.coluna(0))
                btScale.ToolTipText = .Linhas(132).Item(.coluna(0))
                mnbScale.Text = .Linhas(133).Item(.coluna(0))
                brMapRefresh.ToolTipText = .Linhas(134).Item(.coluna(0))
                mnbMapRefresh.Text = .Linhas(135).Item(.coluna(0))
                toolbarHelp.Text = .Linhas(136).Item(.coluna(0))
                btAbout.ToolTipText = .Linhas(137).Item(.coluna(0))
                mnbAbout.Text = .Linhas(138).Item(.coluna(0))
                btHelpTopics.ToolTipText = .Linhas(139).Item(.coluna(0))
                mnbHelpTopics.Text = .Linhas(140).Item(.coluna(0))
                ' From row 141 to row 185, the rows label the main menu bar and its submenus, one
                ' row per item and with no tooltips.
                mnbFile.Text = .Linhas(141).Item(.coluna(0))
                mnbExit.Text = .Linhas(142).Item(.coluna(0))
                mnbConection.Text = .Linhas(143).Item(.coluna(0))
                mnbNewConection.Text = .Linhas(144).Item(.coluna(0))
                mnbManangerConection.Text = .Linhas(145).Item(.coluna(0))
                mnbInsert2.Text = .Linhas(146).Item(.coluna(0))
                mnbActive.Text = .Linhas(147).Item(.coluna(0))
                mnbMoveTheme.Text = .Linhas(148).Item(.coluna(0))
                mnbMoveTop.Text = .Linhas(149).Item(.coluna(0))
                mnbMoveUp.Text = .Linhas(150).Item(.coluna(0))
                mnbMoveDown.Text = .Linhas(151).Item(.coluna(0))
                mnbMoveBottom.Text = .Linhas(152).Item(.coluna(0))
                mnbRename.Text = .Linhas(153).Item(.coluna(0))
                mnbView.Text = .Linhas(154).Item(.coluna(0))
                mnbToolbars.Text = .Linhas(155).Item(.coluna(0))
                mnbStandartT.Text = .Linhas(156).Item(.coluna(0))
                mnbConnectionT.Text = .Linhas(157).Item(.coluna(0))
                mnbInsertT.Text = .Linhas(158).Item(.coluna(0))
                mnbViewT.Text = .Linhas(159).Item(.coluna(0))
                mnbPrintT.Text = .Linhas(160).Item(.coluna(0))
                mnbWindowT.Text = .Linhas(161).Item(.coluna(0))
                mnbAnnotationT.Text = .Linhas(162).Item(.coluna(0))
                mnbActiveThemeT.Text = .Linhas(163).Item(.coluna(0))
                mnbHeplT.Text = .Linhas(164).Item(.coluna(0))
                mnbStatusBarT.Text = .Linhas(165).Item(.coluna(0))
                mnbCustomT.Text = .Linhas(166).Item(.coluna(0))
                mnbInsert.Text = .Linhas(167).Item(.coluna(0))
                mnbResetMeasure.Text = .Linhas(168).Item(.coluna(0))
                mnbResetRadius.Text = .Linhas(169).Item(.coluna(0))
                mnbClearText.Text = .Linhas(170).Item(.coluna(0))
                mnbClearCircle.Text = .Linhas(171).Item(.coluna(0))
                mnbClearRect.Text = .Linhas(172).Item(.coluna(0))
                mnbClearLine.Text = .Linhas(173).Item(.coluna(0))
                mnbClearPoint.Text = .Linhas(174).Item(.coluna(0))
                mnbClearAll.Text = .Linhas(175).Item(.coluna(0))
                mnbWindows.Text = .Linhas(176).Item(.coluna(0))
                mnbCascade.Text = .Linhas(177).Item(.coluna(0))
                mnbTileHorizon.Text = .Linhas(178).Item(.coluna(0))
                mnbTileVertical.Text = .Linhas(179).Item(.coluna(0))
                mnbNewMapWindow.Text = .Linhas(180).Item(.coluna(0))
                mnbClose.Text = .Linhas(181).Item(.coluna(0))
                mnbWindowname.Text = .Linhas(182).Item(.coluna(0))
                mnbProperties.Text = .Linhas(183).Item(.coluna(0))
                mnbHelp.Text = .Linhas(184).Item(.coluna(0))
                mnbPainel.Text = .Linhas(185).Item(.coluna(0))
                ' Rows 186 to 196 translate the connection and window toolbars, which get only
                ' tooltips here; their matching menu items were already set from the menu rows
                ' above.
                ToolBarConnection.Text = .Linhas(186).Item(.coluna(0))
                btNewConection.ToolTipText = .Linhas(187).Item(.coluna(0))
                btManangerConection.ToolTipText = .Linhas(188).Item(.coluna(0))
                ToolBarWindow.Text = .Linhas(189).Item(.coluna(0))
                btCascade.ToolTipText = .Linhas(190).Item(.coluna(0))
                btHorizontal.ToolTipText = .Linhas(191).Item(.coluna(0))
                btVertical.ToolTipText = .Linhas(192).Item(.coluna(0))
                btNewMapWindow.ToolTipText = .Linhas(193).Item(.coluna(0))
                btClose.ToolTipText = .Linhas(194).Item(.coluna(0))
                btWindowName.ToolTipText = .Linhas(195).Item(.coluna(0))
                btProperties.ToolTipText = .Linhas(196).Item(.coluna(0))
                dlgSalvarImagem.Title = .Linhas(197).Item(.coluna(0))
                ' The open-workspace filter comes from the table too, so the translated text must
                ' keep the description|pattern pairs that file dialog filters expect, or the
                ' assignment fails.
                dlgOpenGeoWorkspace.Filter = .Linhas(198).Item(.coluna(0))
                dlgOpenGeoWorkspace.Title = .Linhas(199).Item(.coluna(0))
                dlgSaveGeoWorkspace.Title = .Linhas(200).Item(.coluna(0))
                MenuButtonItem3.Text = .Linhas(201).Item(.coluna(0))
                ' The form caption is set near the end, so it changes only if every earlier index
                ' was read without error.
                Me.Text = .Linhas(202).Item(.coluna(0))
                ' msg(24) and msg(25) come from rows 203 and 205, interleaved with control rows.
                ' Past msg(23), message slot numbers no longer follow row numbers.
                msg(24) = .Linhas(203).Item(.coluna(0))
                mnLanguage.Text = .Linhas(204).Item(.coluna(0))
                msg(25) = .Linhas(205).Item(.coluna(0))
                ' A single space is appended to msg(26) and msg(27) after reading, so these two
                ' entries end in a space however the row is stored. The other msg entries are used
                ' exactly as read.
                msg(26) = .Linhas(206).Item(.coluna(0)) & " "
                msg(27) = .Linhas(207).Item(.coluna(0)) & " "
                msg(28) = .Linhas(208).Item(.coluna(0))
                ' The help namespace is taken from the table, so each language can point the
                ' form's help at a different help file or location.
                hp.HelpNamespace = .Linhas(209).Item(.coluna(0))
                mnbOptions.Text = .Linhas(210).Item(.coluna(0))
                msg(29) = .Linhas(211).Item(.coluna(0))
                msg(30) = .Linhas(212).Item(.coluna(0))
                msg(31) = .Linhas(213).Item(.coluna(0))
                mnbDataWindow.Text = .Linhas(214).Item(.coluna(0))
                ' Row 214 is shared: the same string becomes both the menu text and the button
                ' tooltip for the data window. Rows 222 and 224 are reused the same way below.
                btDataWindow.ToolTipText = .Linhas(214).Item(.coluna(0))
                btRedo.ToolTipText = .Linhas(215).Item(.coluna(0))
                mnbRedoView.Text = .Linhas(216).Item(.coluna(0))
                mnbColorT.Text = .Linhas(217).Item(.coluna(0))
                toolbarPalleteColor.Text = .Linhas(218).Item(.coluna(0))
                btAllColors.ToolTipText = .Linhas(219).Item(.coluna(0))
                btFill.ToolTipText = .Linhas(220).Item(.coluna(0))
                btOutline.ToolTipText = .Linhas(221).Item(.coluna(0))
                mnSaveExtent.Text = .Linhas(222).Item(.coluna(0))
                btSaveExtent.ToolTipText = .Linhas(222).Item(.coluna(0))
                mnRecoverExtent.Text = .Linhas(223).Item(.coluna(0))
                btExtents.ToolTipText = .Linhas(224).Item(.coluna(0))
                mnbExtents.Text = .Linhas(224).Item(.coluna(0))
                ' Row 225 feeds only the Google export button's tooltip and row 226 only its menu
                ' item, returning to one row per control after the shared rows above.
                btExportGoogle.ToolTipText = .Linhas(225).Item(.coluna(0))
                mnbExportGoogle.Text = .Linhas(226).Item(.coluna(0))
                ' msg(32) to msg(35) take rows 227 to 230. Row 230 is the highest index read and
                ' sets the minimum table size of 231 rows.
                msg(32) = .Linhas(227).Item(.coluna(0))
                msg(33) = .Linhas(228).Item(.coluna(0))
                msg(34) = .Linhas(229).Item(.coluna(0))
                msg(35) = .Linhas(230).Item(.coluna(0))

            End If
        End With
        ' Only the local reference is dropped here. No Dispose is called, so whatever the Traducao
        ' object holds is released only when the garbage collector reclaims it.
        t = Nothing
    End Sub
End Class
