' Builds the thematic-style editing form for one layer of one map window, working on copies of the
' layer's renderer and label settings rather than on the objects themselves. The constructor
' resets its state flags and builds the controls, then branches on the thematic type. "UNIQUE"
' copies a value-map renderer, "RANGE" copies a class-breaks renderer and sizes the class-count
' spinner from the layer's records, and any other type copies a dot-density renderer. The unique
' and range branches also copy the layer's label placer and font, and each branch shows only the
' controls that apply to it. Dispose releases the designer components before the base form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports MapObjectsLT2

Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' meindice selects the map window in mdlGlobal.frmMapa and IndiceDoMomento selects the layer
    ''' entry in that window's ptema. Only Symbol.Renderer(0) is read, and it is assigned to the
    ''' renderer class that the type string names.
    ''' </summary>
    Public Sub New(ByVal meindice As Integer, ByVal TipoTematico As String, ByVal IndiceDoMomento As Integer, ByVal Symbol As MapObjectsLT2.GroupRenderer)
        inicializar = True
        pborda = New MapLayerClass
        plinha = New MapLayerClass
        pponto = New MapLayerClass
        ppontotext = New MapLayerClass
        parea = New MapLayerClass
        plinhatext = New MapLayerClass
        pareatext = New MapLayerClass
        ok = False
        primeira = True
        pri1 = True
        pri2 = True
        pri3 = True
        pri4 = True
        contacor1 = 0
        contacor2 = 0
        contacor3 = 0
        inicio = True
        ' Fourteen entries, indices 0 to 13, are allocated before the message and translation
        ' calls below run. msg(0) to msg(3) name the classification methods, and msg(12) prefixes
        ' the field name.
        msg = New String(13) {}
        executeMax = True
        executeMin = True

        ' Ce call est requis par le concepteur.
        InitializeComponent()

        Call iniciaMensagens()

        traduz()

        ' Both the map window and this form get a wait cursor, and nothing in the constructor
        ' restores either one.
        mdlGlobal.frmMapa(meindice).Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        indicedomom = IndiceDoMomento
        indice = meindice
        tipodetematico = TipoTematico

        Dim indi As Integer

        ' The comparisons are exact, so any other string, including "unique" in lower case, falls
        ' through to the dot-density branch.
        If TipoTematico = "UNIQUE" Then
            uniqueinicial = New ValueMapRendererClass
            ' The renderer passed in stays in uniqueinicial, while unique is a separate renderer
            ' filled field by field, so later changes to unique leave the original untouched.
            uniqueinicial = Symbol.Renderer(0)
            unique = New ValueMapRendererClass
            unique.DefaultSymbol.SymbolType = uniqueinicial.DefaultSymbol.SymbolType
            unique.Field = uniqueinicial.Field
            unique.SymbolType = uniqueinicial.SymbolType
            unique.UseDefault = uniqueinicial.UseDefault

            ' ValueCount is set before the loop so that Value and Symbol entries up to ValueCount
            ' - 1 exist to be filled; a count of zero skips the loop.
            unique.ValueCount = uniqueinicial.ValueCount
            For indi = 0 To unique.ValueCount - 1
                unique.Value(indi) = uniqueinicial.Value(indi)
                unique.Symbol(indi).SymbolType = uniqueinicial.Symbol(indi).SymbolType
                unique.Symbol(indi).Color = uniqueinicial.Symbol(indi).Color
                unique.Symbol(indi).Size = uniqueinicial.Symbol(indi).Size
                unique.Symbol(indi).Style = uniqueinicial.Symbol(indi).Style

                ' Outline properties are copied only for non-line symbols, and character, rotation
                ' and font only for point symbols, so each symbol gets just the properties its
                ' type carries.
                If unique.Symbol(indi).SymbolType <> SymbolTypeConstants.moLineSymbol Then
                    unique.Symbol(indi).Outline = uniqueinicial.Symbol(indi).Outline
                    unique.Symbol(indi).OutlineColor = uniqueinicial.Symbol(indi).OutlineColor
                End If
                If unique.Symbol(indi).SymbolType = SymbolTypeConstants.moPointSymbol Then
                    unique.Symbol(indi).CharacterIndex = uniqueinicial.Symbol(indi).CharacterIndex
                    unique.Symbol(indi).Rotation = uniqueinicial.Symbol(indi).Rotation
                    unique.Symbol(indi).Font = uniqueinicial.Symbol(indi).Font
                End If
            Next indi

            ' The layer's label placer is copied property by property into a new LabelPlacerClass;
            ' clearing the local reference afterwards leaves the layer's own placer in place.
            Dim pLabel As LabelPlacer = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pLabel
            label = New LabelPlacerClass
            label.AllowDuplicates = pLabel.AllowDuplicates
            label.DefaultSymbol.Color = pLabel.DefaultSymbol.Color
            label.DefaultSymbol.Fitted = pLabel.DefaultSymbol.Fitted
            label.DefaultSymbol.Font = pLabel.DefaultSymbol.Font
            label.DefaultSymbol.Height = pLabel.DefaultSymbol.Height
            label.DefaultSymbol.HorizontalAlignment = pLabel.DefaultSymbol.HorizontalAlignment
            label.DefaultSymbol.Rotation = pLabel.DefaultSymbol.Rotation
            label.DefaultSymbol.VerticalAlignment = pLabel.DefaultSymbol.VerticalAlignment
            label.Field = pLabel.Field
            label.MaskColor = pLabel.MaskColor
            label.MaskLabels = pLabel.MaskLabels
            label.PlaceAbove = pLabel.PlaceAbove
            label.PlaceBelow = pLabel.PlaceBelow
            label.PlaceOn = pLabel.PlaceOn
            label.UseDefault = pLabel.UseDefault
            pLabel = Nothing

            tipodeletra = New stdole.StdFontClass
            tipodeletra = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pFont

            gbDot.Visible = False
            gbRange.Visible = False
            btRefresh.Visible = False
            lbField.Text = msg(12) + " " + unique.Field
            ' The outline option appears only for non-line renderers, matching the outline copy in
            ' the loop above.
            If unique.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                cbOutlineUnique.Visible = True
            End If

        ElseIf TipoTematico = "RANGE" Then

            Me.panelRanges.Visible = True
            Me.lbCor.Visible = True
            Me.lbQuantite.Visible = True
            Me.lbMin.Visible = True
            Me.lbMax.Visible = True


            rangeinicial = New ClassBreaksRendererClass
            rangeinicial = Symbol.Renderer(0)

            range = New ClassBreaksRendererClass
            range.BreakCount = rangeinicial.BreakCount
            range.Field = rangeinicial.Field
            range.SymbolType = rangeinicial.SymbolType

            ' There is one entry per break; with BreakCount 0 the array is empty and the loop body
            ' never runs.
            Dim myValues(range.BreakCount - 1) As Double
            For indi = 0 To range.BreakCount - 1
                myValues(indi) = rangeinicial.Break(indi)
                range.Break(indi) = rangeinicial.Break(indi)
                range.Symbol(indi).SymbolType = rangeinicial.Symbol(indi).SymbolType
                range.Symbol(indi).Color = rangeinicial.Symbol(indi).Color
                range.Symbol(indi).Size = rangeinicial.Symbol(indi).Size
                range.Symbol(indi).Style = rangeinicial.Symbol(indi).Style

                If range.Symbol(indi).SymbolType <> SymbolTypeConstants.moLineSymbol Then
                    Dim etatOutline As Boolean = rangeinicial.Symbol(indi).Outline
                    range.Symbol(indi).Outline = rangeinicial.Symbol(indi).Outline
                    range.Symbol(indi).OutlineColor = rangeinicial.Symbol(indi).OutlineColor
                End If
                If range.Symbol(indi).SymbolType = SymbolTypeConstants.moPointSymbol Then
                    range.Symbol(indi).CharacterIndex = rangeinicial.Symbol(indi).CharacterIndex
                    range.Symbol(indi).Rotation = rangeinicial.Symbol(indi).Rotation
                    range.Symbol(indi).Font = rangeinicial.Symbol(indi).Font
                End If
            Next indi
            ' valores keeps the renderer's break values as doubles, in the order they were read.
            valores = myValues

            ' After the For loop indi equals BreakCount, so this block copies the last symbol, the
            ' one past the final break. With 4 breaks, symbols 0 to 3 are copied in the loop and
            ' symbol 4 here. With BreakCount 0 the loop never runs and indi stays 0.
            range.Symbol(indi).SymbolType = rangeinicial.Symbol(indi).SymbolType
            range.Symbol(indi).Color = rangeinicial.Symbol(indi).Color
            range.Symbol(indi).Size = rangeinicial.Symbol(indi).Size
            range.Symbol(indi).Style = rangeinicial.Symbol(indi).Style

            If range.Symbol(indi).SymbolType <> SymbolTypeConstants.moLineSymbol Then
                range.Symbol(indi).Outline = rangeinicial.Symbol(indi).Outline
                range.Symbol(indi).OutlineColor = rangeinicial.Symbol(indi).OutlineColor
            End If
            If range.Symbol(indi).SymbolType = SymbolTypeConstants.moPointSymbol Then
                range.Symbol(indi).CharacterIndex = rangeinicial.Symbol(indi).CharacterIndex
                range.Symbol(indi).Rotation = rangeinicial.Symbol(indi).Rotation
                range.Symbol(indi).Font = rangeinicial.Symbol(indi).Font
            End If

            Dim pLabel As LabelPlacer = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pLabel
            label = New LabelPlacerClass
            label.AllowDuplicates = pLabel.AllowDuplicates
            label.DefaultSymbol.Color = pLabel.DefaultSymbol.Color
            label.DefaultSymbol.Fitted = pLabel.DefaultSymbol.Fitted
            label.DefaultSymbol.Font = pLabel.DefaultSymbol.Font
            label.DefaultSymbol.Height = pLabel.DefaultSymbol.Height
            label.DefaultSymbol.HorizontalAlignment = pLabel.DefaultSymbol.HorizontalAlignment
            label.DefaultSymbol.Rotation = pLabel.DefaultSymbol.Rotation
            label.DefaultSymbol.VerticalAlignment = pLabel.DefaultSymbol.VerticalAlignment
            label.Field = pLabel.Field
            label.MaskColor = pLabel.MaskColor
            label.MaskLabels = pLabel.MaskLabels
            label.PlaceAbove = pLabel.PlaceAbove
            label.PlaceBelow = pLabel.PlaceBelow
            label.PlaceOn = pLabel.PlaceOn
            label.UseDefault = pLabel.UseDefault
            pLabel = Nothing

            tipodeletra = New stdole.StdFontClass
            tipodeletra = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pFont

            Dim myRecordSet As Recordset
            Dim myItem As Statistics
            myItem = CType(mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pTema.Records, IMoRecordset).CalculateStatistics(range.Field)
            Dim myValor As MapObjectsLT2.Strings
            myValor = New MapObjectsLT2.StringsClass
            ' Each record's field value is added as a string until EOF, and the resulting count
            ' sets the spinner ceiling below.
            myRecordSet = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pTema.Records
            Do While CType(myRecordSet, IMoRecordset).EOF = False
                CType(myValor, IMoStrings).Add(CType(myRecordSet.Fields.Item(range.Field), IMoField).ValueAsString)
                CType(myRecordSet, IMoRecordset).MoveNext()
            Loop

            ' The class count is capped at 100 and at the number of values read from the field,
            ' but never below the renderer's current class count.
            If CType(myValor, IMoStrings).Count > 100 Then
                nudRanges.Maximum = 100
            Else
                ' For example, 40 values with 4 breaks gives Max(40, 5) = 40, while 3 values with
                ' 4 breaks gives 5, so the existing five classes still fit.
                nudRanges.Maximum = Math.Max(CType(myValor, IMoStrings).Count, range.BreakCount + 1)
            End If

            myItem = Nothing
            myRecordSet = Nothing
            myValor = Nothing

            ' The spinner counts classes, which is one more than the break count, so 4 breaks show
            ' as 5.
            nudRanges.Value = range.BreakCount + 1

            ' A TipoRange that matches none of the three names, including an empty one, falls back
            ' to msg(0).
            If mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).TipoRange = "QUANTILE" Then
                cbClassification.Text = msg(1)
            ElseIf mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).TipoRange = "EQUAL" Then
                cbClassification.Text = msg(2)
            ElseIf mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).TipoRange = "CUSTOM" Then
                cbClassification.Text = msg(3)
            Else
                cbClassification.Text = msg(0)
            End If

            ' Symbol colours are OLE colour values, and ColorTranslator.FromOle turns them into
            ' .NET colours. The first swatch shows symbol 0 and the last shows symbol BreakCount.
            Dim mycor As Integer = Convert.ToInt32(range.Symbol(0).Color)
            Dim mycolor As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(mycor)
            pbCorInicial.BackColor = mycolor

            mycor = Convert.ToInt32(range.Symbol(range.BreakCount).Color)
            mycolor = System.Drawing.ColorTranslator.FromOle(mycor)
            pbCorFinal.BackColor = mycolor


            If range.SymbolType = SymbolTypeConstants.moPointSymbol Then
                Label7.Visible = True
                Label8.Visible = True
                cbApplySize.Visible = True
                nudSimboloInicial.Visible = True
                nudSimboloFinal.Visible = True
                ' inicio is True while the two size spinners are assigned and is False afterwards.
                ' For non-point renderers it keeps the True value set at the start of the
                ' constructor.
                inicio = True
                nudSimboloInicial.Value = range.Symbol(0).Size
                nudSimboloFinal.Value = range.Symbol(range.BreakCount).Size
                inicio = False
            End If

            gbDot.Visible = False
            lbField.Text = msg(12) + " " + range.Field

            ' Line renderers hide the range outline option, matching the symbol copy, which skips
            ' outlines for line symbols.
            If range.SymbolType = SymbolTypeConstants.moLineSymbol Then
                cbOutlineRanges.Visible = False
            End If

        Else

            ' Colour, size, value, background flag and field are copied. This branch copies no
            ' label placer or font, so label and tipodeletra are not set here.
            dotinicial = New DotDensityRendererClass
            dotinicial = Symbol.Renderer(0)
            dot = New DotDensityRendererClass
            dot.DotColor = dotinicial.DotColor
            dot.DotSize = dotinicial.DotSize
            dot.DotValue = dotinicial.DotValue
            dot.DrawBackground = dotinicial.DrawBackground
            dot.Field = dotinicial.Field

            gbRange.Visible = False

            TabPage2.Enabled = False
            nudDotSize.Value = dot.DotSize
            ' CStr formats DotValue using the current culture's number format.
            tbDotValue.Text = CStr(dot.DotValue)

            Dim mycor As Integer = Convert.ToInt32(dot.DotColor)
            Dim mycolor As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(mycor)
            pbDotColor.BackColor = mycolor

            lbField.Text = msg(12) + " " + dot.Field
            TabPage2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The designer's components are disposed only on an explicit dispose, while the base form is
    ''' always allowed to release its own resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
