' Pushes the style dialog's settings onto one layer of a map window. It picks a symbol branch by
' the dialog caption and by the layer's Tipoprivilia, then writes the symbol, renderer, legend
' icons and label placer back to that layer. For QUERY layers, a changed query text is checked by
' testeString and re-run against the layer ordered by FeatureID. The results become a
' ValueMapRenderer value list and a matching per-FeatureID label list. The field fraseAtual holds
' the last applied query text, so the search and value-list rebuild run only when txtString
' differs from it. The label placer is rebuilt on each call and attached to or detached from the
' renderer according to CheckBoxDisplay, before the legend is rebuilt, the map redrawn and saving
' enabled.
Partial Public Class frmStilo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the dialog settings to layer ato of map ind. The caption picks the fill, line or
    ''' point branch, and Tipoprivilia picks a plain symbol or a value-map rebuild. Labels, legend
    ''' icons and redraw follow for every case.
    ''' </summary>
    Public Function aplicar() As Boolean
        ' teste is set False only just before an early Exit Function, which returns the Boolean
        ' default False anyway; any call that reaches the end returns True.
        Dim teste As Boolean = True
        ' ind and ato snapshot indice and indicedomomento for the map window and its layer; ind
        ' equals indice here, and indice is still used directly for the window's cursor, legend
        ' and map.
        Dim ind As Integer = indice
        Dim ato As Integer = indicedomomento
        ' The wait cursor set here is reset to Default on the rejected-query exits and at the end
        ' of the function.
        mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor
        ' Tipoprivilia chooses the work: "NORMAL" edits a single symbol and "QUERY" rebuilds a
        ' value-map renderer; any other value skips the symbol and icon steps but still gets
        ' labels.
        Dim Tipoprivilia As String = mdlGlobal.frmMapa(ind).ptema(ato).Tipoprivilia
        If Me.Text = msg(1) Then
            If Tipoprivilia = "NORMAL" Then
                ' The Symbol created here is replaced on the next line by the layer's own Symbol,
                ' so the settings below go to the object pTema.Symbol returns, which also feeds
                ' the legend icons later.
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorfill.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                ' VB RGB packs the channels as r + g*256 + b*65536; for example a fill of
                ' (0,128,255) gives 0 + 32768 + 16711680 = 16744448.
                simbolofinal.Color = RGB(r, g, b)
                cor = PictureBoxcolorarea.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                simbolofinal.OutlineColor = RGB(r, g, b)
                simbolofinal.Outline = cbOutline.Checked
                ' The up-down value gives the outline width, and the style button's ImageIndex is
                ' used directly as the fill style code.
                simbolofinal.Size = nudWeightArea.Value
                simbolofinal.Style = Buttonfillstyle.ImageIndex
            ElseIf Tipoprivilia = "QUERY" Then
                ' Query work runs only when the text differs from fraseAtual, the last applied
                ' query; an unchanged text reuses the stored RecordsQuery.
                If fraseAtual <> txtString.Text Then
                    'testar string query;
                    If Not (testeString()) Then
                        ' Nothing on the layer has been changed yet on this path, so a rejected
                        ' query leaves the previous query, records and renderer in place.
                        teste = False
                        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
                        Exit Function
                    End If
                    mdlGlobal.frmMapa(ind).ptema(ato).StringQuery = txtString.Text
                    ' An order clause is appended to the stored query, so for example "POP > 1000"
                    ' is searched as "POP > 1000 order by FeatureID"; the label loop further down
                    ' reads FeatureID from these records.
                    mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery = mdlGlobal.frmMapa(ind).ptema(ato).pTema.SearchExpression(mdlGlobal.frmMapa(ind).ptema(ato).StringQuery & " order by FeatureID")
                    refreshJanelaDados()
                End If

                Dim grp As MapObjectsLT2.GroupRenderer
                Dim vmr As MapObjectsLT2.ValueMapRenderer
                Dim lp As MapObjectsLT2.LabelPlacer
                ' A QUERY layer's renderer must be a GroupRenderer whose member 0 is a
                ' ValueMapRenderer; member 1, when present, is the label placer, which is dropped
                ' when the group is rebuilt below.
                grp = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer
                vmr = grp.Renderer(0)
                If grp.Count = 2 Then
                    lp = grp.Renderer(1)
                End If
                Dim j As Integer
                Dim str_unique As MapObjectsLT2.Strings
                Dim rs As MapObjectsLT2.Recordset
                Dim c As Long
                ' The same comparison as above still holds here, because fraseAtual is only
                ' updated after this block.
                If fraseAtual <> txtString.Text Then
                    str_unique = New MapObjectsLT2.Strings
                    rs = mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery
                    ' Reads the vmr.Field value of each query record as a string; the loop leaves
                    ' the record set at EOF, which is why the label loop later calls MoveFirst.
                    Do While Not rs.EOF
                        str_unique.Add(rs.Fields(vmr.Field).ValueAsString)
                        rs.MoveNext()
                        c = str_unique.Count
                    Loop
                    rs = Nothing
                    ' With UseDefault off, features whose value is not in the list do not take
                    ' DefaultSymbol.
                    vmr.UseDefault = False
                    ' ValueCount must be set before Value(j) is filled; three records give slots 0
                    ' to 2, and zero records give an empty list and skip the loop.
                    vmr.ValueCount = str_unique.Count
                    For j = 0 To vmr.ValueCount - 1
                        vmr.Value(j) = str_unique.Item(j)
                    Next
                    str_unique = Nothing
                End If
                ' Recording the applied text here means a later call with the same text skips the
                ' search and value rebuild and only restyles.
                fraseAtual = txtString.Text
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorfill.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                ' DefaultSymbol is the template: every per-value symbol below is copied from it,
                ' and simbolofinal mirrors it so the legend icon matches the drawn features.
                vmr.DefaultSymbol.Color = RGB(r, g, b)
                cor = PictureBoxcolorarea.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                vmr.DefaultSymbol.OutlineColor = RGB(r, g, b)
                vmr.DefaultSymbol.Size = nudWeightArea.Value
                vmr.DefaultSymbol.Style = Buttonfillstyle.ImageIndex
                vmr.DefaultSymbol.Outline = cbOutline.Checked

                simbolofinal.Color = vmr.DefaultSymbol.Color
                simbolofinal.OutlineColor = vmr.DefaultSymbol.OutlineColor
                simbolofinal.Outline = vmr.DefaultSymbol.Outline
                simbolofinal.Style = vmr.DefaultSymbol.Style
                simbolofinal.Size = vmr.DefaultSymbol.Size
                Dim i As Integer = 0
                ' Every value gets an identical symbol, so the whole query result draws in one
                ' style.
                For i = 0 To vmr.ValueCount - 1
                    vmr.Symbol(i).OutlineColor = vmr.DefaultSymbol.OutlineColor
                    vmr.Symbol(i).Color = vmr.DefaultSymbol.Color
                    vmr.Symbol(i).Size = vmr.DefaultSymbol.Size
                    vmr.Symbol(i).Style = vmr.DefaultSymbol.Style
                    vmr.Symbol(i).Outline = vmr.DefaultSymbol.Outline
                Next
                Dim renderer As MapObjectsLT2.GroupRenderer
                ' A fresh group holds only the value map, so any label placer is gone until the
                ' CheckBoxDisplay step re-adds pLabel as member 1.
                renderer = New MapObjectsLT2.GroupRenderer
                renderer.Add(vmr)
                mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = renderer
                grp = Nothing
                renderer = Nothing
                vmr = Nothing
                lp = Nothing
            End If
        ElseIf Me.Text = msg(2) Then
            ' Line layers use only colour, width and line style; no outline properties are set in
            ' either line branch.
            If Tipoprivilia = "NORMAL" Then
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorline.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                simbolofinal.Color = RGB(r, g, b)
                simbolofinal.Size = nudWeight.Value
                ' ButtonStyle.ImageIndex serves as the line style code here, as the fill button's
                ' index does for areas.
                simbolofinal.Style = ButtonStyle.ImageIndex
            ElseIf Tipoprivilia = "QUERY" Then
                If fraseAtual <> txtString.Text Then
                    'testar string query;
                    If Not (testeString()) Then
                        teste = False
                        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
                        Exit Function
                    End If
                    mdlGlobal.frmMapa(ind).ptema(ato).StringQuery = txtString.Text
                    mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery = mdlGlobal.frmMapa(ind).ptema(ato).pTema.SearchExpression(mdlGlobal.frmMapa(ind).ptema(ato).StringQuery & " order by FeatureID")
                    refreshJanelaDados()
                End If

                Dim grp As MapObjectsLT2.GroupRenderer
                Dim vmr As MapObjectsLT2.ValueMapRenderer
                Dim lp As MapObjectsLT2.LabelPlacer
                grp = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer
                vmr = grp.Renderer(0)
                If grp.Count = 2 Then
                    lp = grp.Renderer(1)
                End If
                Dim j As Integer
                Dim str_unique As MapObjectsLT2.Strings
                Dim rs As MapObjectsLT2.Recordset
                Dim c As Long
                If fraseAtual <> txtString.Text Then
                    str_unique = New MapObjectsLT2.Strings
                    rs = mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery
                    Do While Not rs.EOF
                        str_unique.Add(rs.Fields(vmr.Field).ValueAsString)
                        rs.MoveNext()
                        c = str_unique.Count
                    Loop
                    rs = Nothing
                    vmr.UseDefault = False
                    vmr.ValueCount = str_unique.Count
                    For j = 0 To vmr.ValueCount - 1
                        vmr.Value(j) = str_unique.Item(j)
                    Next
                    str_unique = Nothing
                End If
                fraseAtual = txtString.Text
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorline.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                vmr.DefaultSymbol.Color = RGB(r, g, b)
                ' The line template takes its width from nudWeight and is then copied to
                ' simbolofinal and every value symbol, as in the fill branch.
                vmr.DefaultSymbol.Size = nudWeight.Value
                vmr.DefaultSymbol.Style = ButtonStyle.ImageIndex
                simbolofinal.Color = vmr.DefaultSymbol.Color
                simbolofinal.Style = vmr.DefaultSymbol.Style
                simbolofinal.Size = vmr.DefaultSymbol.Size
                Dim i As Integer = 0
                For i = 0 To vmr.ValueCount - 1
                    vmr.Symbol(i).Color = vmr.DefaultSymbol.Color
                    vmr.Symbol(i).Size = vmr.DefaultSymbol.Size
                    vmr.Symbol(i).Style = vmr.DefaultSymbol.Style
                Next
                Dim renderer As MapObjectsLT2.GroupRenderer
                renderer = New MapObjectsLT2.GroupRenderer
                renderer.Add(vmr)
                mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = renderer
                grp = Nothing
                renderer = Nothing
                vmr = Nothing
                lp = Nothing
            End If
        ElseIf Me.Text = msg(3) Then
            If Tipoprivilia = "NORMAL" Then
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorpoint.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                simbolofinal.Color = RGB(r, g, b)
                cor = PictureBoxoutlinecolorpoint.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                simbolofinal.OutlineColor = RGB(r, g, b)
                simbolofinal.Outline = cbOutlinePoint.Checked
                simbolofinal.Size = nudSizePoint.Value
                simbolofinal.Style = Buttonstylepoint.ImageIndex
                ' The font is a new StdFont named from cbFontes, so only the face name comes from
                ' the dialog and other font properties stay at StdFont defaults.
                Dim fonte As New stdole.StdFont
                fonte.Name = cbFontes.Text
                simbolofinal.Font = fonte
                ' The character comes from the first char of cbCaracter. Empty text keeps the
                ' current character, and a code above 32767 overflows CShort. For example, "A" gives 65.
                If cbCaracter.Text <> "" Then simbolofinal.CharacterIndex = CShort(AscW(cbCaracter.Text))
                ' Rotation is taken from the trackbar position.
                simbolofinal.Rotation = tbRotation.Value
            ElseIf Tipoprivilia = "QUERY" Then
                If fraseAtual <> txtString.Text Then
                    'testar string query;
                    If Not (testeString()) Then
                        teste = False
                        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
                        Exit Function
                    End If
                    mdlGlobal.frmMapa(ind).ptema(ato).StringQuery = txtString.Text
                    mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery = mdlGlobal.frmMapa(ind).ptema(ato).pTema.SearchExpression(mdlGlobal.frmMapa(ind).ptema(ato).StringQuery & " order by FeatureID")
                    refreshJanelaDados()
                End If

                Dim grp As MapObjectsLT2.GroupRenderer
                Dim vmr As MapObjectsLT2.ValueMapRenderer
                Dim lp As MapObjectsLT2.LabelPlacer
                grp = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer
                vmr = grp.Renderer(0)
                If grp.Count = 2 Then
                    lp = grp.Renderer(1)
                End If
                Dim j As Integer
                Dim str_unique As MapObjectsLT2.Strings
                Dim rs As MapObjectsLT2.Recordset
                Dim c As Long
                If fraseAtual <> txtString.Text Then
                    str_unique = New MapObjectsLT2.Strings
                    rs = mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery
                    Do While Not rs.EOF
                        str_unique.Add(rs.Fields(vmr.Field).ValueAsString)
                        rs.MoveNext()
                        c = str_unique.Count
                    Loop
                    rs = Nothing
                    vmr.UseDefault = False
                    vmr.ValueCount = str_unique.Count
                    For j = 0 To vmr.ValueCount - 1
                        vmr.Value(j) = str_unique.Item(j)
                    Next
                    str_unique = Nothing
                End If
                fraseAtual = txtString.Text
                simbolofinal = New MapObjectsLT2.Symbol
                simbolofinal = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Symbol
                cor = PictureBoxcolorpoint.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                vmr.DefaultSymbol.Color = RGB(r, g, b)
                cor = PictureBoxoutlinecolorpoint.BackColor
                r = cor.R
                g = cor.G
                b = cor.B
                vmr.DefaultSymbol.OutlineColor = RGB(r, g, b)
                vmr.DefaultSymbol.Size = nudSizePoint.Value
                vmr.DefaultSymbol.Style = Buttonstylepoint.ImageIndex
                vmr.DefaultSymbol.Outline = cbOutlinePoint.Checked
                Dim fonte As New stdole.StdFont
                fonte.Name = cbFontes.Text
                vmr.DefaultSymbol.Font = pponto.Symbol.Font
                ' Same first-character rule as the NORMAL point branch, applied here to the
                ' template symbol.
                If cbCaracter.Text <> "" Then vmr.DefaultSymbol.CharacterIndex = CShort(AscW(cbCaracter.Text))
                vmr.DefaultSymbol.Rotation = tbRotation.Value

                simbolofinal.Color = vmr.DefaultSymbol.Color
                simbolofinal.OutlineColor = vmr.DefaultSymbol.OutlineColor
                simbolofinal.Outline = vmr.DefaultSymbol.Outline
                simbolofinal.Style = vmr.DefaultSymbol.Style
                simbolofinal.Size = vmr.DefaultSymbol.Size
                ' Point symbols additionally copy character, font and rotation, so marker glyphs
                ' in the legend and on the map agree.
                simbolofinal.CharacterIndex = vmr.DefaultSymbol.CharacterIndex
                simbolofinal.Font = vmr.DefaultSymbol.Font
                simbolofinal.Rotation = vmr.DefaultSymbol.Rotation
                Dim i As Integer = 0
                For i = 0 To vmr.ValueCount - 1
                    vmr.Symbol(i).OutlineColor = vmr.DefaultSymbol.OutlineColor
                    vmr.Symbol(i).Color = vmr.DefaultSymbol.Color
                    vmr.Symbol(i).Size = vmr.DefaultSymbol.Size
                    vmr.Symbol(i).Style = vmr.DefaultSymbol.Style
                    vmr.Symbol(i).Outline = vmr.DefaultSymbol.Outline
                    vmr.Symbol(i).CharacterIndex = vmr.DefaultSymbol.CharacterIndex
                    vmr.Symbol(i).Font = vmr.DefaultSymbol.Font
                    vmr.Symbol(i).Rotation = vmr.DefaultSymbol.Rotation
                Next
                Dim renderer As MapObjectsLT2.GroupRenderer
                renderer = New MapObjectsLT2.GroupRenderer
                renderer.Add(vmr)
                mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = renderer
                grp = Nothing
                renderer = Nothing
                vmr = Nothing
                lp = Nothing
            End If
        End If
        ' Both kinds refresh the legend images: the old Figura and FiguraEscala are disposed
        ' before being replaced with icons built from simbolofinal, which differ only in the last
        ' InsertIcone argument.
        If Tipoprivilia = "NORMAL" Or Tipoprivilia = "QUERY" Then
            If Tipoprivilia = "QUERY" Then
                ' For QUERY layers the layer Rectangle is recomputed from the query records by
                ' calculaExtent.
                mdlGlobal.frmMapa(ind).ptema(ato).Rectangle = mdlGlobal.frmMapa(indice).Legenda1.calculaExtent(mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery)
            End If
            mdlGlobal.frmMapa(ind).ptema(ato).Figura.Dispose()
            mdlGlobal.frmMapa(ind).ptema(ato).FiguraEscala.Dispose()
            mdlGlobal.frmMapa(ind).ptema(ato).Figura = mdlGlobal.frmMapa(indice).Legenda1.InsertIcone(simbolofinal, "NORMAL", TipoTematico, False)
            mdlGlobal.frmMapa(ind).ptema(ato).FiguraEscala = mdlGlobal.frmMapa(indice).Legenda1.InsertIcone(simbolofinal, "NORMAL", TipoTematico, True)
        End If
        'fazer labels
        mdlGlobal.frmMapa(ind).ptema(ato).pFont = tipodeletra
        ' A new LabelPlacer is built on every call and filled from the letra template, so any
        ' setting not copied here stays at LabelPlacer defaults.
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel = New MapObjectsLT2.LabelPlacer
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.AllowDuplicates = letra.AllowDuplicates
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DrawBackground = letra.DrawBackground
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Field = guardafield
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.MaskColor = letra.MaskColor
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.MaskLabels = letra.MaskLabels
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.PlaceAbove = letra.PlaceAbove
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.PlaceBelow = letra.PlaceBelow
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.PlaceOn = letra.PlaceOn
        '/// label simbology
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Color = letra.DefaultSymbol.Color
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.HorizontalAlignment = letra.DefaultSymbol.HorizontalAlignment
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Rotation = letra.DefaultSymbol.Rotation
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.VerticalAlignment = letra.DefaultSymbol.VerticalAlignment
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Height = nudSize.Value
        mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Font = tipodeletra
        ' For QUERY layers labels are limited to the query result: each FeatureID gets its own
        ' value entry with a copy of the default label symbol.
        If (Tipoprivilia = "QUERY") Then
            mdlGlobal.frmMapa(ind).ptema(ato).pLabel.UseDefault = False
            mdlGlobal.frmMapa(ind).ptema(ato).pLabel.ValueField = "FeatureID"
            Dim sp_unique As MapObjectsLT2.Strings
            sp_unique = New MapObjectsLT2.Strings
            ' Rewinds the record set, which the value-map loop or an earlier call may have left at
            ' EOF.
            mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery.MoveFirst()
            Do While Not mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery.EOF
                sp_unique.Add(mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery.Fields("FeatureID").ValueAsString)
                mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery.MoveNext()
            Loop
            ' For example, records with FeatureIDs 4 and 9 give ValueCount 2, Value(0) = "4" and
            ' Value(1) = "9".
            mdlGlobal.frmMapa(ind).ptema(ato).pLabel.ValueCount = sp_unique.Count
            Dim j As Integer
            For j = 0 To sp_unique.Count - 1
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Value(j) = sp_unique.Item(j)
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).Color = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Color
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).Font = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Font
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).Height = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Height
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).HorizontalAlignment = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.HorizontalAlignment
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).Rotation = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.Rotation
                mdlGlobal.frmMapa(ind).ptema(ato).pLabel.Symbol(j).VerticalAlignment = mdlGlobal.frmMapa(ind).ptema(ato).pLabel.DefaultSymbol.VerticalAlignment
            Next
            sp_unique = Nothing
        End If
        ' When labels are shown, a non-NORMAL layer gets pLabel appended as group member 1 only if
        ' the group holds just the value map, so repeated calls don't stack placers.
        If CheckBoxDisplay.Checked = True Then
            mdlGlobal.frmMapa(ind).ptema(ato).blnLabel = True
            If mdlGlobal.frmMapa(ind).ptema(ato).Tipoprivilia <> "NORMAL" Then
                Dim renderer As New MapObjectsLT2.GroupRenderer
                renderer = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer
                If renderer.Count = 1 Then
                    renderer.Add(mdlGlobal.frmMapa(ind).ptema(ato).pLabel)
                    mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = renderer
                    renderer = Nothing
                End If
            Else
                ' A NORMAL layer's renderer is replaced outright by the label placer.
                mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = mdlGlobal.frmMapa(ind).ptema(ato).pLabel
            End If
        Else
            ' Hiding labels removes member 1 from a two-member group and leaves a one-member group
            ' as it is.
            If mdlGlobal.frmMapa(ind).ptema(ato).Tipoprivilia <> "NORMAL" Then
                mdlGlobal.frmMapa(ind).ptema(ato).blnLabel = False
                Dim renderer As New MapObjectsLT2.GroupRenderer
                renderer = mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer
                If renderer.Count = 2 Then
                    renderer.Remove(1)
                    mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = renderer
                    renderer = Nothing
                End If
            Else
                mdlGlobal.frmMapa(ind).ptema(ato).blnLabel = False
                ' A NORMAL layer gets a fresh default LabelPlacer in place of the labelling one.
                mdlGlobal.frmMapa(ind).ptema(ato).pTema.Renderer = New MapObjectsLT2.LabelPlacer
            End If
        End If

        ' In the QUERY branches fraseAtual already equals txtString.Text by now, so this extent
        ' update runs only when the caption matched none of msg(1) to msg(3).
        If mdlGlobal.frmMapa(ind).ptema(ato).Tipoprivilia = "QUERY" Then
            If fraseAtual <> txtString.Text Then
                mdlGlobal.frmMapa(ind).ptema(ato).Rectangle = mdlGlobal.frmMapa(indice).Legenda1.calculaExtent(mdlGlobal.frmMapa(ind).ptema(ato).RecordsQuery)
            End If
        End If

        ' These calls come after the renderer and label placer are final, so the rebuilt legend
        ' and the redraw see the new settings.
        mdlGlobal.frmMapa(indice).checarActive()

        mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
        ' Reached on every call that passes the query check, so any apply, even with unchanged
        ' settings, sets salvarsimnao to True.
        mdlGlobal.Arquivo.salvarsimnao = True
        mdlGlobal.frmMapa(indice).habilitaSalvar()
        Return teste
    End Function

End Class
