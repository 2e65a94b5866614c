' Applies the thematic style edited in this form to one map layer. aplicar first calls aplic,
' which moves break values, colours and dot settings from the controls into the form's range or
' dot renderer. It then places the unique-value, range or dot renderer, plus the label placer when
' labels are shown, in a MapObjectsLT2 GroupRenderer and assigns that to the layer. renascer then
' rebuilds the form's label copies from what the layer now holds. All these methods share the form
' fields tipodetematico, indice, indicedomom, range, unique, dot, label, letra and msg, and the
' classification tests compare against the msg texts set by iniciaMensagens.
#Region "Imports"
Imports System.globalization
Imports System.math
#End Region
Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

#Region "Variavais"
#End Region
#Region "Variaveis de tema"
#End Region
#Region "Variaveis de range"
#End Region
#Region "Botão aplicar"

    'Botão que chama a rotina que aplica as formatações feitas na janela do stylo temático
    Private Sub btApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btApply.Click
        ' The wait cursor is shown on the owning map form, which is the window that redraws, and
        ' is put back once the panel has been reinitialized.
        mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor

        aplicar()

        ' renascer runs after aplicar so the next edits start from fresh copies of the label
        ' placer just assigned to the layer, not from the object the layer now uses.
        renascer()

        ' Range mode rebuilds its class panel through iniciaPanel, because the break count or
        ' values may have changed; the other modes reload through iniciar.
        If tipodetematico = "RANGE" Then
            iniciaPanel()
        Else
            iniciar()
        End If
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default

    End Sub

    'Essa sub é utilizada para aplicar as formatações na camada do mapa
    Public Sub aplicar()
        'Transfere as informaçoes para dentro do Group Renderer para serem aplicadas a camada do mapa
        'Instancia as variaveis locais
        Dim i As Integer
        ' The group holds the thematic renderer first and the label placer after it, so labels are
        ' drawn over the symbols.
        Dim groupRenderer As New MapObjectsLT2.GroupRenderer

        ' aplic must run before the range or dot renderer is added below, or the layer would get
        ' breaks and dot settings that ignore the latest edits.
        aplic()

        If tipodetematico = "UNIQUE" Then
            'Instancia o novo renderer
            Dim novounique As New MapObjectsLT2.ValueMapRenderer

            ' The unique case builds a new ValueMapRenderer and fills it from the form's unique
            ' renderer, so the layer gets an instance separate from the one the form keeps
            ' editing.
            With novounique
                'verifica qual é o tipo de simbologia usado
                novounique.DefaultSymbol.SymbolType = unique.DefaultSymbol.SymbolType
                'atribui este tipo ao renderer
                novounique.SymbolType = unique.SymbolType
                'copia as informções para dentro do renderer
                novounique.UseDefault = unique.UseDefault
                ' ValueCount is set before the loop because it sizes the Value and Symbol entries
                ' indexed there; with a count of zero no entries are copied.
                novounique.ValueCount = unique.ValueCount
                'copia o campo para ser classificado
                novounique.Field = unique.Field

                For i = 0 To novounique.ValueCount - 1
                    novounique.Value(i) = unique.Value(i)
                    ' The symbol type is copied before the two tests below, because those tests
                    ' read it from the new symbol, not from the source.
                    novounique.Symbol(i).SymbolType = unique.Symbol(i).SymbolType
                    novounique.Symbol(i).Color = unique.Symbol(i).Color
                    novounique.Symbol(i).Size = unique.Symbol(i).Size
                    novounique.Symbol(i).Style = unique.Symbol(i).Style
                    ' Outline and outline colour are not copied for line symbols.
                    If novounique.Symbol(i).SymbolType <> MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                        novounique.Symbol(i).Outline = unique.Symbol(i).Outline
                        novounique.Symbol(i).OutlineColor = unique.Symbol(i).OutlineColor
                    End If
                    ' Character index, rotation and font are copied only for point symbols.
                    If novounique.Symbol(i).SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
                        novounique.Symbol(i).CharacterIndex = unique.Symbol(i).CharacterIndex
                        novounique.Symbol(i).Rotation = unique.Symbol(i).Rotation
                        novounique.Symbol(i).Font = unique.Symbol(i).Font
                    End If
                Next
                'adiciona o renderer feito para Group Renderer
                groupRenderer.Add(novounique)
            End With
            'torna a variavel local da sub não utilizadapara imprimir
            novounique = Nothing
        ElseIf tipodetematico = "RANGE" Then
            ' Unlike the unique case, the form's own range object is added, so the layer and the
            ' form share one renderer after this point.
            groupRenderer.Add(range)

            ' The layer records which classification produced its breaks; if the combo text
            ' matches none of the three names, TipoRange keeps its previous value.
            If cbClassification.Text = msg(1) Then
                mdlGlobal.frmMapa(indice).ptema(indicedomom).TipoRange = "QUANTILE"
            ElseIf cbClassification.Text = msg(2) Then
                mdlGlobal.frmMapa(indice).ptema(indicedomom).TipoRange = "EQUAL"
            ElseIf cbClassification.Text = msg(3) Then
                mdlGlobal.frmMapa(indice).ptema(indicedomom).TipoRange = "CUSTOM"
            End If
        ElseIf tipodetematico = "DOT" Then
            groupRenderer.Add(dot)
        End If

        'atribui o tipo de letra para o Label
        If tipodetematico <> "DOT" Then

            ' Dot maps carry no labels, so the font and the label placer are stored only for the
            ' other two kinds.
            mdlGlobal.frmMapa(indice).ptema(indicedomom).pFont = tipodeletra

            'atribui o tipo de letra para o Label, e o campo linkado à ela
            'copia as propriedades de uma variavel para a outra, para não perder o source do symbol
            label.DefaultSymbol.height = nudSize.Value
            ' renascer made letra and label point to the same placer, so the height set just above
            ' is kept. The field is restored next because the preview had switched it to "Nome".
            label = letra
            'devolve para o lavel o campo linkado à ele
            label.Field = guardafield

            'atribui para o mapa o tipos dos labels selecionados
            mdlGlobal.frmMapa(indice).ptema(indicedomom).pLabel = label

            'acha para o display a camada do mapa que se está alterando
            'aplica o Group renderer da camada do mapa
            'verifica o estado do display
            If CheckBoxDisplay.Checked = True Then
                ' blnLabel records the display choice on the layer. The placer joins the group
                ' only when the box is ticked; otherwise it is kept in pLabel but not drawn.
                mdlGlobal.frmMapa(indice).ptema(indicedomom).blnLabel = True
                groupRenderer.Add(mdlGlobal.frmMapa(indice).ptema(indicedomom).pLabel)
            Else
                mdlGlobal.frmMapa(indice).ptema(indicedomom).blnLabel = False
            End If
        End If

            ' Assigning the group replaces every renderer the layer had; the refresh calls that
            ' follow update the active state, the legend and the map drawing.
            mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Renderer = groupRenderer
            'devolve a nova variavel local
            groupRenderer = Nothing


            mdlGlobal.frmMapa(indice).checarActive()
            mdlGlobal.frmMapa(indice).Legenda1.iniciar2()
            mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
            mdlGlobal.frmMapa(indice).Cursor = Cursors.Default

            ' Marks the project as changed so the map form can enable its save action.
            mdlGlobal.Arquivo.salvarsimnao = True
            mdlGlobal.frmMapa(indice).habilitaSalvar()

    End Sub
    'Sub para considerar as alterações nos Symbolos e Outros do Stylo temático
    Public Sub aplic()
        ' Only range and dot maps need values pulled from the controls; unique maps are left as
        ' they are.
        If tipodetematico = "RANGE" Then

            '***** Esta feito o explicito para mudar os os limites quando inseridos novos valores diretamente de teclado
            Dim i As Integer
            Dim vvv() As Double
            Dim v() As Double
            ' v is sized to the break count before it is changed. The class boxes are read from
            ' index 1, and text that is not numeric fails in the conversion to Double.
            ReDim v(range.BreakCount - 1)
            For i = 0 To range.BreakCount - 1
                v(i) = caixaMin(i + 1).Text
            Next

            'pega o novo valor do range dos ranges customizados
            valores = v

            ' One class fewer than the spinner value gives the break count; for example, 5 classes
            ' give 4 breaks.
            range.BreakCount = nudRanges.Value - 1

            ReDim vvv(range.BreakCount - 1)
            If cbClassification.Text = msg(1) Then
                Dim n As MapObjectsLT2.Strings = New MapObjectsLT2.Strings
                Dim estat As MapObjectsLT2.Statistics
                Dim search As String
                Dim saveRecordset As MapObjectsLT2.Recordset
                Dim valor As Double
                Dim res1 As Integer
                Dim res3 As Integer

                ' The FeatureID statistics are used only for their Count, the number of records to
                ' split.
                estat = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Records.CalculateStatistics("FeatureID")

                ' Every record matches FeatureId > -1, and ordering by the classed field lets the
                ' breaks be taken from positions in the sorted list.
                search = "FeatureId > -1 order by " & range.Field
                saveRecordset = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.SearchExpression(search)

                saveRecordset.MoveFirst()
                valor = (saveRecordset.Fields.Item(range.Field).Value)

                ' res1 counts records not yet assigned and res3 counts classes still to fill, so
                ' each class takes Int(res1/res3) records.
                res1 = estat.Count
                res3 = range.BreakCount + 1

                ' Trace with 10 records and 4 classes: the cursor stops at the 2nd, 4th and 7th
                ' records, giving classes of 2, 2, 3 and 3. The first pass moves one step less
                ' because MoveFirst already stands on record 1.
                For i = 0 To range.BreakCount - 1
                    If i = 0 Then
                        For j As Integer = 2 To Int(res1 / res3)
                            saveRecordset.MoveNext()
                        Next
                        res1 = res1 - Int(res1 / res3)
                        res3 = res3 - 1

                        ' Each break sits slightly above the value of the last record in its
                        ' class, so that record stays in the lower class. The first break gets
                        ' 0.000002 when it equals the first value.
                        If saveRecordset.Fields.Item(range.Field).Value = valor Then
                            range.Break(i) = (saveRecordset.Fields.Item(range.Field).Value + 0.000002)
                            vvv(i) = range.Break(i)
                        Else
                            range.Break(i) = (saveRecordset.Fields.Item(range.Field).Value + 0.000001)
                            vvv(i) = range.Break(i)
                        End If
                    Else
                        For j As Integer = 1 To Int(res1 / res3)
                            saveRecordset.MoveNext()
                        Next
                        res1 = res1 - Int(res1 / res3)
                        res3 = res3 - 1

                        ' When equal values would make a break that is not higher than the
                        ' previous one, the break is raised 0.000002 above it, so the breaks keep
                        ' increasing.
                        If saveRecordset.Fields.Item(range.Field).Value <= range.Break(i - 1) Then
                            range.Break(i) = range.Break(i - 1) + 0.000002
                            vvv(i) = range.Break(i)
                        Else
                            range.Break(i) = (saveRecordset.Fields.Item(range.Field).Value + 0.000001)
                            vvv(i) = range.Break(i)
                        End If
                    End If
                Next i

                saveRecordset = Nothing
                estat = Nothing

            ElseIf cbClassification.Text = msg(2) Then
                Dim res24 As MapObjectsLT2.Statistics
                Dim res18 As Double
                res24 = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Records.CalculateStatistics(range.Field)
                ' Equal interval splits max minus min by the class count; for example, min 0, max
                ' 100 and 4 classes give a step of 25 and breaks near 25, 50 and 75.
                res18 = (res24.Max - res24.Min) / (range.BreakCount + 1)
                For i = 0 To range.BreakCount - 1
                    range.Break(i) = (res24.Min + (res18 * (i + 1))) + 0.000001
                    vvv(i) = range.Break(i)
                Next i
                res24 = Nothing

            ElseIf cbClassification.Text = msg(3) Then
                For i = 0 To range.BreakCount - 1
                    ' Custom breaks come from the class-box values read at the top of this method.
                    range.Break(i) = valores(i)
                Next

            End If

            '***** aplica as cores da rampa  de cores no tema
            If cbApllyColorRange.Checked Then
                ' Colour values from the start and end picture boxes are turned into RGB integers
                ' for the ramp across the classes.
                range.RampColors(RGB(pbCorInicial.BackColor.R, pbCorInicial.BackColor.G, pbCorInicial.BackColor.B), RGB(pbCorFinal.BackColor.R, pbCorFinal.BackColor.G, pbCorFinal.BackColor.B))
            End If

            '***** aplica os tamanhos de simbolos no tema
            If range.SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
                ' Graduated sizes apply only to point symbols, and only when the size box is
                ' ticked.
                If cbApplySize.Checked Then
                    range.SizeSymbols(nudSimboloInicial.Value, nudSimboloFinal.Value)
                End If
            End If

        ElseIf tipodetematico = "DOT" Then

            dot.DotColor = RGB(pbDotColor.BackColor.R, pbDotColor.BackColor.G, pbDotColor.BackColor.B)
            Dim tamdot As Int16
            tamdot = nudDotSize.Value
            dot.DotSize = nudDotSize.Value
            ' The dot value text is converted to a number here, so text that is not numeric fails
            ' at this point.
            dot.DotValue = tbDotValue.Text
        End If
    End Sub
#End Region
#Region "Check Boxs"

    ''' <summary>
    ''' The On and Below options work like radio buttons, and one option stays selected. Checking
    ''' one unticks the others, whose handlers turn blue and clear their flag. Unticking the only
    ''' selected option ticks it again. Red marks the chosen option, and MapText redraws the
    ''' preview.
    ''' </summary>
    Private Sub CheckBoxPlaceOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceOn.CheckedChanged
        If CheckBoxPlaceOn.Checked Then
            CheckBoxPlaceOn.BackColor = Color.Red
            letra.PlaceOn = True
            CheckBoxPlaceAbove.Checked = False
            CheckBoxPlaceBelow.Checked = False
            MapText.CtlRefresh()
        Else
            If CheckBoxPlaceAbove.Checked = False And CheckBoxPlaceBelow.Checked = False Then
                CheckBoxPlaceOn.Checked = True
            Else
                CheckBoxPlaceOn.BackColor = Color.Blue
                letra.PlaceOn = False
            End If
        End If
        ' Any placement change enables Apply, since it is not yet on the layer.
        btApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses the same rules as the On option, for placement below.
    ''' </summary>
    Private Sub CheckBoxPlaceBelow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceBelow.CheckedChanged
        If CheckBoxPlaceBelow.Checked Then
            CheckBoxPlaceBelow.BackColor = Color.Red
            letra.PlaceBelow = True
            CheckBoxPlaceOn.Checked = False
            CheckBoxPlaceAbove.Checked = False
            MapText.CtlRefresh()
        Else
            If CheckBoxPlaceOn.Checked = False And CheckBoxPlaceAbove.Checked = False Then
                CheckBoxPlaceBelow.Checked = True
            Else
                CheckBoxPlaceBelow.BackColor = Color.Blue
                letra.PlaceBelow = False
            End If
        End If
        btApply.Enabled = True
    End Sub

#End Region

    Public Sub renascer()
        If tipodetematico <> "DOT" Then
            ' Every property is copied into a new LabelPlacer, so form edits do not reach the
            ' layer's placer until aplicar assigns it again.
            Dim label2 As MapObjectsLT2.LabelPlacer = mdlGlobal.frmMapa(indice).ptema(indicedomom).pLabel
            label = New MapObjectsLT2.LabelPlacer
            label.AllowDuplicates = label2.AllowDuplicates
            label.DefaultSymbol.Color = label2.DefaultSymbol.Color
            label.DefaultSymbol.Fitted = label2.DefaultSymbol.Fitted
            label.DefaultSymbol.Font = label2.DefaultSymbol.Font
            label.DefaultSymbol.height = label2.DefaultSymbol.height
            label.DefaultSymbol.HorizontalAlignment = label2.DefaultSymbol.HorizontalAlignment
            label.DefaultSymbol.Rotation = label2.DefaultSymbol.Rotation
            label.DefaultSymbol.VerticalAlignment = label2.DefaultSymbol.VerticalAlignment
            label.Field = label2.Field
            label.MaskColor = label2.MaskColor
            label.MaskLabels = label2.MaskLabels
            label.PlaceAbove = label2.PlaceAbove
            label.PlaceBelow = label2.PlaceBelow
            label.PlaceOn = label2.PlaceOn
            label.UseDefault = label2.UseDefault
            label2 = Nothing

            ' The new font is replaced at once by the layer's stored font reference.
            tipodeletra = New stdole.StdFont
            'atribui o tipo de letra para o Label
            tipodeletra = mdlGlobal.frmMapa(indice).ptema(indicedomom).pFont

            ' After the second assignment, letra and label are the same object, and the instance
            ' created first is dropped.
            letra = New MapObjectsLT2.LabelPlacer
            letra = label
            ' guardafield keeps the real field because the next line switches the shared placer to
            ' "Nome" for the preview. aplicar puts the real field back.
            guardafield = label.Field
            originalfield = label.Field
            letra.Field = "Nome"
            letra.UseDefault = True

            ' A fill symbol previews on the area text layer, a line symbol on the line layer, and
            ' anything else on the point layer.
            If tipodetematico = "UNIQUE" Then
                If unique.SymbolType = MapObjectsLT2.SymbolTypeConstants.moFillSymbol Then
                    pareatext.Renderer = letra
                ElseIf unique.SymbolType = MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                    plinhatext.Renderer = letra
                Else
                    ppontotext.Renderer = letra
                End If
            Else
                ' Here the map is a range map, because dot maps skip this block, so the range
                ' symbol type picks the preview layer.
                If range.SymbolType = MapObjectsLT2.SymbolTypeConstants.moFillSymbol Then
                    pareatext.Renderer = letra
                ElseIf range.SymbolType = MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                    plinhatext.Renderer = letra
                Else
                    ppontotext.Renderer = letra
                End If
            End If

        End If
    End Sub

    Private Sub btCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustom.Click
        ' If the break count no longer matches the class spinner, one quantile pass resizes the
        ' breaks first, so the dialog receives a range with the right count. The combo is then set
        ' back to Custom.
        If range.BreakCount <> nudRanges.Value - 1 Then
            cbClassification.Text = msg(1)
            aplic()
            cbClassification.Text = msg(3)
        End If
        Dim janela As New frmCustom(range, mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema)
        janela.ShowDialog()
        If janela.ok Then
            valores = janela.valores
            ' aplic reads the breaks back from the class boxes, so the new values go there first,
            ' and applies them only under the Custom classification.
            For i As Integer = 0 To valores.Length - 1
                ' Six decimals match the 0.000001 offsets used by the computed breaks.
                caixaMin(i + 1).Text = Format(valores(i), "0.000000")
            Next
            cbClassification.Text = msg(3)
            mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor

            aplic()
            iniciar()
            mdlGlobal.frmMapa(indice).Cursor = Cursors.Default

        End If

    End Sub

    Private Sub cbClassification_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbClassification.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Changing the number of classes while Custom is selected switches to Quantile, except while
    ''' inicializar is True during setup.
    ''' </summary>
    Private Sub nudRanges_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRanges.ValueChanged
        If inicializar = False Then
            If cbClassification.Text = msg(3) Then
                cbClassification.Text = msg(1)
            End If
        End If
    End Sub

    Private Sub nudSimboloInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSimboloInicial.ValueChanged
        ' Editing either size limit ticks the apply-size box, except while inicio is True.
        If inicio = False Then cbApplySize.Checked = True
    End Sub

    Private Sub nudSimboloFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSimboloFinal.ValueChanged
        If inicio = False Then cbApplySize.Checked = True
    End Sub

    Public Sub iniciaMensagens()
        msg(0) = "Error"
        ' Entries 1 to 3 are the classification names that the combo text is compared with
        ' throughout this form.
        msg(1) = "Quantile"
        msg(2) = "Equal Value"
        msg(3) = "Custom"
        msg(4) = "The value should be greater than the initial value"
        msg(5) = "The value should be smaller than the final value"
        msg(6) = "The value should be greater than the minimum value of the previous range"
        msg(7) = "The value should be smaller than the maximum value of the subsequent range"
        msg(8) = "The value should be greater than the initial value"
        msg(9) = "The value should be smaller than the final value"
        msg(10) = "The value should be greater than the minimum value of the previous range"
        msg(11) = "The value should be smaller than the maximum value of the subsequent range"
        msg(12) = "Field:"
        msg(13) = "The value is not valid"
    End Sub

End Class
