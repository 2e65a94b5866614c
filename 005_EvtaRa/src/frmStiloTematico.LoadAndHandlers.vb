' Drives the thematic style form. On load it builds a label preview map from sample shapefiles,
' copies the theme's label settings into the controls, and fills the class list with one icon per
' symbol. It works on shared fields: the unique, range or dot renderer chosen by tipodetematico,
' the label placer letra, and the theme at frmMapa(indice).ptema(indicedomom). Label controls
' write straight to letra and redraw MapText, while symbol edits change unique or range and then
' rebuild the list through iniciar. Code must raise inicio whenever it sets an outline check box,
' so that the box's handler does not rewrite every symbol's outline.
Imports MapObjectsLT2

Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

    Private Sub frmStiloTematico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lCor As Integer
        Dim cor As Color
        Dim fonte As stdole.StdFont

        ' The label preview and the outline check boxes are set up only for unique and range
        ' themes; a dot theme skips to the list build below.
        If tipodetematico <> "DOT" Then

            ' The preview map is drawn from sample shapefiles under ProgramPath, not from the
            ' theme's own data; the border layer added here is hidden further down.
            pborda.File = ProgramPath & "/System/Sysdata/border.shp"
            parea.File = ProgramPath & "/System/Sysdata/area.shp"
            plinha.File = ProgramPath & "/System/Sysdata/linha.shp"
            pponto.File = ProgramPath & "/System/Sysdata/ponto.shp"

            ' The text layers reuse the same shapefiles as the plain layers. Only one of them,
            ' chosen by symbol type below, is added to MapText and given letra as its renderer.
            ppontotext.File = ProgramPath & "/System/Sysdata/ponto.shp"
            pareatext.File = ProgramPath & "/System/Sysdata/area.shp"
            plinhatext.File = ProgramPath & "/System/Sysdata/linha.shp"
            MapText.Layers.Add(pborda)
            fonte = New stdole.StdFont
            fonte = tipodeletra

            ' letra takes the theme's label placer, and the controls below read and write label
            ' settings through it. The theme's field is saved in guardafield and originalfield
            ' before letra.Field is switched to "Nome" for the preview layer.
            letra = New LabelPlacer
            letra = label
            guardafield = label.Field
            originalfield = label.Field
            letra.Field = "Nome"

            letra.UseDefault = True

            Dim cont As Integer

            ' The preview layer matches the symbol type of the theme: fill is area, line is line,
            ' and anything else is point.
            If tipodetematico = "UNIQUE" Then
                If unique.SymbolType = SymbolTypeConstants.moFillSymbol Then
                    MapText.Layers.Add(pareatext)
                    pareatext.Renderer = letra
                ElseIf unique.SymbolType = SymbolTypeConstants.moLineSymbol Then
                    MapText.Layers.Add(plinhatext)
                    plinhatext.Renderer = letra
                Else
                    MapText.Layers.Add(ppontotext)
                    ppontotext.Renderer = letra
                End If

                ' The outline box is checked if any value symbol has an outline. inicio is raised
                ' around the assignment so cbOutlineUnique_CheckedChanged ignores it; otherwise
                ' that handler would set Outline on every symbol.
                For cont = 0 To unique.ValueCount - 1
                    If unique.Symbol(cont).Outline Then
                        inicio = True
                        cbOutlineUnique.Checked = True
                        inicio = False
                        Exit For
                    End If
                Next
            Else
                If range.SymbolType = SymbolTypeConstants.moFillSymbol Then
                    MapText.Layers.Add(pareatext)
                    pareatext.Renderer = letra
                ElseIf range.SymbolType = SymbolTypeConstants.moLineSymbol Then
                    MapText.Layers.Add(plinhatext)
                    plinhatext.Renderer = letra
                Else
                    MapText.Layers.Add(ppontotext)
                    ppontotext.Renderer = letra
                End If

                ' A range renderer with BreakCount breaks has BreakCount + 1 classes, so the loop
                ' runs to BreakCount inclusive; for example, 2 breaks give symbols 0, 1 and 2. The
                ' same inicio guard applies as for the unique box.
                For cont = 0 To range.BreakCount
                    If range.Symbol(cont).Outline Then
                        inicio = True
                        cbOutlineRanges.Checked = True
                        inicio = False
                        Exit For
                    End If
                Next
            End If

            pborda.Visible = False
            CheckBoxAllow.Checked = letra.AllowDuplicates
            If letra.MaskLabels Then
                CheckBoxMask.Checked = True
                ButtonMask.Enabled = True
            Else
                CheckBoxMask.Checked = False
                ButtonMask.Enabled = False
            End If



            ' MaskColor holds an OLE colour with red in the low byte, and FromOle turns it into a
            ' .NET Color for the button; for example, 255 becomes pure red.
            lCor = Convert.ToInt32(letra.MaskColor)
            cor = ColorTranslator.FromOle(lCor)

            ButtonMask.BackColor = cor
            ' contaload is 0 while CheckBoxDisplay is set from the theme's blnLabel flag and 1
            ' afterwards.
            contaload = 0
            If mdlGlobal.frmMapa(indice).ptema(indicedomom).blnLabel Then
                CheckBoxDisplay.Checked = True
            Else
                CheckBoxDisplay.Checked = False
            End If
            contaload = 1
            CheckBoxPlaceAbove.Checked = letra.PlaceAbove
            CheckBoxPlaceBelow.Checked = letra.PlaceBelow
            CheckBoxPlaceOn.Checked = letra.PlaceOn
            ' Setting nudSize.Value raises nudSize_ValueChanged, which writes the same height back
            ' to letra and enables btApply. A height of 0 counts as not scale dependent; if that
            ' unticks the box, CheckBoxScaleDependent_CheckedChanged forces the height to 0 again.
            nudSize.Value = letra.DefaultSymbol.Height
            If Convert.ToDouble(nudSize.Value) > 0 Then
                CheckBoxScaleDependent.Checked = True
                nudSize.Enabled = True
            Else
                CheckBoxScaleDependent.Checked = False
                nudSize.Enabled = False
            End If

            ' The field list comes from the theme's own table, while the preview labels still use
            ' "Nome". cont4 runs in step with cnt1, so the fields are listed in table order.
            Dim Rs As Recordset = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Records
            Dim Td As TableDesc = Rs.TableDesc

            Dim cnt1, cont4 As Integer

            cont4 = 0
            For cnt1 = 0 To Td.FieldCount - 1
                ComboBoxField.Items.Add(Td.FieldName(cont4))
                cont4 += 1
            Next

            ComboBoxField.Text = guardafield
            MapText.CtlRefresh()
        End If

        ' Range themes get their panel from iniciaPanel; unique and dot themes get the icon list
        ' from iniciar.
        If tipodetematico <> "RANGE" Then
            iniciar()
        Else
            iniciaPanel()
        End If
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
        ' Clearing inicio here ends the load phase, so from now on a click on an outline box
        ' applies to all symbols.
        inicio = False
        inicializar = False

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ' Cancel only empties the two image lists and closes; aplicar is not called.
        ilIcones.Images.Clear()
        il.Images.Clear()
        Me.Close()
    End Sub

    Private Sub lvrender_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvrender.DoubleClick

        Dim index As Integer
        Dim frm As frmStilos
        Dim cnt1, nContador As Integer

        If tipodetematico <> "DOT" Then

            ' Only the first selected item is handled. Its list position equals the symbol index
            ' because iniciar adds items in symbol order, and the Exit Do below ends the scan
            ' whether or not the dialog was confirmed.
            If lvrender.SelectedIndices.Count > 0 Then

                index = 0
                Do While index < lvrender.Items.Count

                    If lvrender.Items(index).Selected Then
                        If tipodetematico = "UNIQUE" Then

                            ' frmStilos opens on the selected symbol, and its result is read from
                            ' frm.simbolo only when frm.ok is set.
                            frm = New frmStilos(unique.Symbol(index))

                        Else
                            frm = New frmStilos(range.Symbol(index))

                        End If
                        frm.ShowDialog()


                        If frm.ok Then
                            Me.Cursor = Cursors.WaitCursor

                            If tipodetematico = "UNIQUE" Then
                                unique.Symbol(index).Color = frm.simbolo.Color
                                unique.Symbol(index).Size = frm.simbolo.Size
                                unique.Symbol(index).Style = frm.simbolo.Style
                                ' Outline fields are copied only for non-line symbols, and font,
                                ' character index and rotation only for point symbols.
                                If unique.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                                    unique.Symbol(index).Outline = frm.simbolo.Outline
                                    unique.Symbol(index).OutlineColor = frm.simbolo.OutlineColor

                                    ' After the edit, the outline box is recomputed over all
                                    ' values, with nContador starting at 0. inicio is raised so
                                    ' the box change does not overwrite every symbol.
                                    cnt1 = unique.ValueCount
                                    inicio = True
                                    cbOutlineUnique.Checked = False
                                    Do Until nContador >= cnt1
                                        If unique.Symbol(nContador).Outline Then
                                            cbOutlineUnique.Checked = True
                                            Exit Do
                                        End If
                                        nContador = nContador + 1
                                    Loop
                                    inicio = False
                                End If
                                If unique.SymbolType = SymbolTypeConstants.moPointSymbol Then
                                    unique.Symbol(index).Font = frm.simbolo.Font
                                    unique.Symbol(index).CharacterIndex = frm.simbolo.CharacterIndex
                                    unique.Symbol(index).Rotation = frm.simbolo.Rotation
                                End If

                            Else
                                range.Symbol(index).Color = frm.simbolo.Color
                                range.Symbol(index).Size = frm.simbolo.Size
                                range.Symbol(index).Style = frm.simbolo.Style
                                If range.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                                    range.Symbol(index).Outline = frm.simbolo.Outline
                                    range.Symbol(index).OutlineColor = frm.simbolo.OutlineColor

                                    cnt1 = range.BreakCount
                                    inicio = True
                                    cbOutlineRanges.Checked = False
                                    ' This is the same recompute for ranges; the > test includes
                                    ' the last class, index BreakCount.
                                    Do Until nContador > cnt1
                                        If range.Symbol(nContador).Outline Then
                                            cbOutlineRanges.Checked = True
                                            Exit Do
                                        End If
                                        nContador = nContador + 1
                                    Loop
                                    inicio = False
                                End If
                                If range.SymbolType = SymbolTypeConstants.moPointSymbol Then
                                    range.Symbol(index).Font = frm.simbolo.Font
                                    range.Symbol(index).CharacterIndex = frm.simbolo.CharacterIndex
                                    range.Symbol(index).Rotation = frm.simbolo.Rotation
                                End If

                            End If

                            ' The list is rebuilt so the edited item shows its new icon.
                            iniciar()
                            Me.Cursor = Cursors.Default

                        End If
                        Exit Do
                    End If
                    index = index + 1
                Loop

            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lvrender and ilIcones from the current renderer, with one item and one icon per
    ''' value or class and ImageIndex equal to the item index. Both must be cleared together and
    ''' refilled in the same order.
    ''' </summary>
    Public Sub iniciar()
        Dim cnt1 As Integer
        Dim sizeValue As Figuras
        Dim image As Bitmap
        lvrender.Items.Clear()
        ilIcones.Images.Clear()

        If tipodetematico = "UNIQUE" Then
            cnt1 = unique.ValueCount - 1
            Dim cont2 As Integer
            For cont2 = 0 To cnt1
                lvrender.Items.Add(unique.Value(cont2))

                ' Figuras renders the symbol into a bitmap through gerar; the bitmap is added to
                ' ilIcones and then disposed.
                sizeValue = New Figuras(1, 1, "ESPECIAL", unique.Symbol(cont2))
                image = sizeValue.gerar()
                sizeValue = Nothing
                ilIcones.Images.Add(image)
                lvrender.Items(cont2).ImageIndex = cont2

                image.Dispose()
            Next cont2

        ElseIf tipodetematico = "RANGE" Then
            Dim valor As String
            Dim valor2 As String
            Dim valordouble As Double
            Dim symbol As Boolean
            ' Statistics on the renderer's field supply the lowest and highest data values, which
            ' bound the first and last classes.
            Dim statis As Statistics = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Records.CalculateStatistics(range.Field)
            cnt1 = range.BreakCount
            Dim cont As Integer
            For cont = 0 To cnt1
                ' Each class label runs from the previous break plus 0.000001 up to its own break,
                ' rounded to six decimals; the first starts at the minimum and the last ends at
                ' the maximum. For example, Min 0, breaks 10 and 20, and Max 35 give "0.000000 -
                ' 10.000000", "10.000001 - 20.000000" and "20.000001 - 35.000000".
                If cont = 0 Then
                    valordouble = Math.Round(statis.Min, 6)
                    valor = valordouble.ToString("0.000000")
                    valordouble = Math.Round(range.Break(cont), 6)
                    valor2 = valordouble.ToString("0.000000")
                    lvrender.Items.Add(valor + " - " + valor2)
                ElseIf cont = cnt1 Then
                    valordouble = (Math.Round(range.Break(cont - 1), 6)) + 0.000001
                    lvrender.Items.Add(valordouble.ToString("0.000000") + " - " + (Math.Round(statis.Max, 6)).ToString("0.000000"))
                Else
                    valordouble = (Math.Round(range.Break(cont - 1), 6)) + 0.000001
                    lvrender.Items.Add(valordouble.ToString("0.000000") + " - " + (Math.Round(range.Break(cont), 6)).ToString("0.000000"))
                End If
                symbol = range.Symbol(cont).Outline


                sizeValue = New Figuras(1, 1, "ESPECIAL", range.Symbol(cont))
                image = sizeValue.gerar()

                sizeValue = Nothing
                ilIcones.Images.Add(image)
                lvrender.Items(cont).ImageIndex = cont

                image.Dispose()
            Next cont
            statis = Nothing

        Else
            ' A dot theme has a single entry: a circle marker built from the dot colour and size,
            ' labelled with the dot field.
            Dim s As New Symbol
            s.SymbolType = SymbolTypeConstants.moPointSymbol
            s.Style = MarkerStyleConstants.moCircleMarker
            s.Color = dot.DotColor
            s.Size = dot.DotSize
            sizeValue = New Figuras(1, 1, "ESPECIAL", s)
            image = sizeValue.gerar()
            sizeValue = Nothing
            ilIcones.Images.Add(image)
            lvrender.Items.Add(dot.Field)
            lvrender.Items(0).ImageIndex = 0
            image.Dispose()

        End If

    End Sub

    Private Sub pbCorInicial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCorInicial.Click
        ' The dialog opens on the current swatch colour, and picking a new start colour also ticks
        ' cbApllyColorRange.
        cd.Color = pbCorInicial.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pbCorInicial.BackColor = cd.Color
            cbApllyColorRange.Checked = True

        End If
    End Sub

    Private Sub pbCorFinal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCorFinal.Click
        cd.Color = pbCorFinal.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pbCorFinal.BackColor = cd.Color
            cbApllyColorRange.Checked = True
        End If
    End Sub

    Private Sub pbdotcolor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDotColor.Click
        ' Only the swatch colour changes here; nothing is written to dot in this handler.
        cd.Color = pbDotColor.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pbDotColor.BackColor = cd.Color

        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Settings are applied through aplicar first, then the form closes.
        aplicar()
        Me.Close()

    End Sub

    Private Sub btRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRefresh.Click
        ' aplic pushes the settings out, then the list or panel is rebuilt to show them; the map
        ' form shows a wait cursor meanwhile.
        mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor
        aplic()
        If tipodetematico <> "RANGE" Then
            iniciar()
        Else
            iniciaPanel()
        End If
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
    End Sub


    Private Sub cbOutlineUnique_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOutlineUnique.CheckedChanged

        ' inicio is True while code itself sets the box, so only user clicks reach the loops that
        ' set Outline on every value symbol.
        If Not inicio Then
            Me.Cursor = Cursors.WaitCursor
            Dim cnt3 As Integer
            cnt3 = unique.ValueCount

            ' For line symbols nothing is changed and the list is not rebuilt.
            If unique.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                Dim contador, contador1 As Integer
                If cbOutlineUnique.Checked Then
                    Do Until contador >= cnt3
                        unique.Symbol(contador).Outline = True
                        contador = contador + 1
                    Loop

                Else
                    Do Until contador1 >= cnt3
                        unique.Symbol(contador1).Outline = False
                        contador1 = contador1 + 1
                    Loop

                End If

                iniciar()
            End If

            Me.Cursor = Cursors.Default

        End If


    End Sub

    Private Sub cbOutlineRanges_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOutlineRanges.CheckedChanged
        If Not inicio Then
            Me.Cursor = Cursors.WaitCursor
            Dim cnt3 As Integer
            ' The loops run through index BreakCount inclusive, covering all BreakCount + 1
            ' classes.
            cnt3 = range.BreakCount

            If range.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                Dim contador, contador1 As Integer
                If cbOutlineRanges.Checked Then
                    Do Until contador > cnt3
                        range.Symbol(contador).Outline = True
                        contador = contador + 1
                    Loop

                Else
                    Do Until contador1 > cnt3
                        range.Symbol(contador1).Outline = False
                        contador1 = contador1 + 1
                    Loop

                End If
                iniciar()

            End If

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim pcolor As Color
        ' The label colour is stored as an OLE colour, and the dialog starts on the theme's stored
        ' .NET font pfoonte.
        Dim lfrcolor As Integer = Convert.ToInt32(label.DefaultSymbol.Color)
        pcolor = ColorTranslator.FromOle(lfrcolor)

        FontDialog1.Color = pcolor
        FontDialog1.Font = mdlGlobal.frmMapa(indice).ptema(indicedomom).pfoonte

        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim cont As Integer

            Dim val, val1, val2 As Single
            ' The chosen font is kept both as the .NET font pfoonte and as a StdFont in
            ' tipodeletra, the form the label symbols take.
            mdlGlobal.frmMapa(indice).ptema(indicedomom).pfoonte = FontDialog1.Font
            Dim setFont As stdole.StdFont
            setFont = New stdole.StdFont
            setFont.Name = FontDialog1.Font.Name
            setFont.Bold = FontDialog1.Font.Bold
            setFont.Italic = FontDialog1.Font.Italic
            setFont.Size = CType(FontDialog1.Font.Size, Decimal)
            setFont.Underline = FontDialog1.Font.Underline
            setFont.Strikethrough = FontDialog1.Font.Strikeout
            tipodeletra = setFont

            Dim newcolorcol As Color
            newcolorcol = New Color
            newcolorcol = FontDialog1.Color
            val = newcolorcol.R
            val1 = newcolorcol.G
            val2 = newcolorcol.B


            ' RGB puts red in the low byte: (255, 128, 0) gives 255 + 128 × 256 = 33023. Colour
            ' and font go to the default symbol and then to every value symbol, so all labels
            ' match.
            letra.DefaultSymbol.Color = Convert.ToUInt32(RGB(val, val1, val2))
            letra.DefaultSymbol.Font = tipodeletra

            For cont = 0 To letra.ValueCount - 1
                letra.Symbol(cont).Color = letra.DefaultSymbol.Color
                letra.Symbol(cont).Font = letra.DefaultSymbol.Font
            Next cont

            ppontotext.Renderer = letra
            MapText.CtlRefresh()
        End If
    End Sub

    Private Sub CheckBoxAllow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAllow.CheckedChanged
        If CheckBoxAllow.Checked Then
            ' Each label option writes straight to letra and redraws MapText, so the preview shows
            ' it at once.
            letra.AllowDuplicates = True
        Else
            letra.AllowDuplicates = False
        End If
        MapText.CtlRefresh()
    End Sub

    Private Sub CheckBoxMask_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMask.CheckedChanged
        ' The mask colour button is enabled only while masking is on.
        If CheckBoxMask.Checked Then
            letra.MaskLabels = True
            Dim cor, cor1, cor2 As Short
            cor = ButtonMask.BackColor.R
            cor1 = ButtonMask.BackColor.G
            cor2 = ButtonMask.BackColor.B
            ButtonMask.Enabled = True
        Else
            letra.MaskLabels = False
            ButtonMask.Enabled = False
        End If
        MapText.CtlRefresh()
    End Sub

    Private Sub ButtonMask_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMask.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ButtonMask.BackColor = ColorDialog1.Color
            Dim cor, cor1, cor2 As Short
            cor = ButtonMask.BackColor.R
            cor1 = ButtonMask.BackColor.G
            cor2 = ButtonMask.BackColor.B
            ' This uses the same RGB packing as the font colour, so MaskColor matches what the
            ' load step reads back with FromOle.
            letra.MaskColor = Convert.ToUInt32(RGB(cor, cor1, cor2))
            MapText.CtlRefresh()
        End If
    End Sub

    Private Sub ComboBoxField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxField.SelectedIndexChanged

        ' The chosen field is only stored in guardafield; letra.Field keeps "Nome" for the
        ' preview.
        guardafield = ComboBoxField.Text

    End Sub

    Private Sub CheckBoxScaleDependent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxScaleDependent.CheckedChanged
        If CheckBoxScaleDependent.Checked Then
            nudSize.Enabled = True
        Else
            ' Turning scale dependence off zeroes the height. Setting nudSize.Value to 0 also
            ' raises nudSize_ValueChanged, which writes 0 as well.
            nudSize.Value = 0
            letra.DefaultSymbol.Height = 0
            nudSize.Enabled = False
        End If
    End Sub

    Private Sub nudSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSize.ValueChanged
        Try
            ' An empty box, or an exception in this block, falls back to a height of 0.001 instead
            ' of 0; the catch path does not redraw the preview.
            If nudSize.Text = "" Then
                letra.DefaultSymbol.Height = 0.001
            Else
                letra.DefaultSymbol.Height = Convert.ToDouble(nudSize.Value)
            End If
            MapText.CtlRefresh()
            btApply.Enabled = True
        Catch ex As Exception
            letra.DefaultSymbol.Height = 0.001
        End Try

    End Sub

    Private Sub CheckBoxPlaceAbove_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceAbove.CheckedChanged
        ' Above, On and Below act as a group. Checking Above unchecks the other two, and red marks
        ' the active choice.
        If CheckBoxPlaceAbove.Checked Then
            CheckBoxPlaceAbove.BackColor = Color.Red
            letra.PlaceAbove = True
            CheckBoxPlaceOn.Checked = False
            CheckBoxPlaceBelow.Checked = False
            MapText.CtlRefresh()
        Else
            ' If Above is unchecked while neither other box is checked, it is checked again, which
            ' re-enters this handler through the first branch. That keeps the last selected
            ' placement from being cleared here.
            If CheckBoxPlaceOn.Checked = False And CheckBoxPlaceBelow.Checked = False Then
                CheckBoxPlaceAbove.Checked = True
            Else
                CheckBoxPlaceAbove.BackColor = Color.Blue
                letra.PlaceAbove = False
            End If
        End If
        btApply.Enabled = True
    End Sub


End Class
