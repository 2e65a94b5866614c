' Lets the user edit the class breaks and symbols of a ClassBreaksRenderer for one MapLayer. On
' load, inicia builds one row per class, made of a symbol button, a count label, and min and max
' text boxes, and calcula fills in how many records fall in each range. The LostFocus handlers
' keep each row's max 0.000001 below the next row's min when a value is accepted, and they recount
' afterwards. Symbol edits go straight into the renderer, but edited breaks only reach the caller
' through valores and ok.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2
Public Class frmCustom

    ''' <summary>
    ''' The renderer and layer are only stored here; they are first read when the form loads and
    ''' calls inicia.
    ''' </summary>
    Public Sub New(ByVal range As ClassBreaksRenderer, ByVal tema As MapLayer)
        MyBase.New()
        classes = range
        mapa = tema

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Its symbols are changed in place by apertaBotao; its break values are never written here.
    ''' </summary>
    Private classes As ClassBreaksRenderer
    Dim mapa As MapLayer
    ''' <summary>
    ''' Holds the renderer's breaks after loading, and the upper end of every row but the last once
    ''' OK is pressed.
    ''' </summary>
    Public valores() As Double
    Public ok As Boolean
    ''' <summary>
    ''' All row arrays have BreakCount + 1 entries, so index i is one class row.
    ''' </summary>
    Private caixaMin() As TextBox
    Private caixaMax() As TextBox
    Private quantidade() As Long
    Private lab() As Label
    Private but() As Button
    ''' <summary>
    ''' Each LostFocus handler clears its flag while running, so a focus event raised during it, for
    ''' example by its message box, returns at once instead of nesting.
    ''' </summary>
    Private executeMax As Boolean = True
    Private executeMin As Boolean = True
    ''' <summary>
    ''' Starts as not confirmed, so closing the window any way but OK counts as cancelled.
    ''' </summary>
    Private Sub frmCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ok = False
        inicia()
        
    End Sub
    ''' <summary>
    ''' BreakCount breaks give BreakCount + 1 rows, each placed 22 pixels below the last. Example:
    ''' breaks 10 and 20, with field minimum 0 and maximum 30, give rows 0–10, 10.000001–20 and
    ''' 20.000001–30.
    ''' </summary>
    Public Sub inicia()

        il.Images.Clear()
        Dim i As Integer
        Dim valoresAux(classes.BreakCount - 1) As Double
        Dim minPadrao As Single
        Dim espaco As Integer = 8


        ReDim caixaMin(classes.BreakCount)
        ReDim caixaMax(classes.BreakCount)
        ReDim lab(classes.BreakCount)
        ReDim but(classes.BreakCount)
        ReDim quantidade(classes.BreakCount)


        ' The field's minimum and maximum fix the outer ends of the first and last rows.
        Dim stats As Statistics = mapa.Records.CalculateStatistics(classes.Field)
        For i = 0 To classes.BreakCount
            'pega os valores da quebra
            If i < classes.BreakCount Then
                valoresAux(i) = classes.Break(i)
            End If
            'cria o botão e inicia
            Dim figura As Figuras = New Figuras(1, 1, "ESPECIAL", classes.Symbol(i))

            but(i) = New Button
            Dim fig As Bitmap = figura.gerar()
            il.Images.Add(fig)
            figura = Nothing

            but(i).Image = il.Images(i)
            but(i).Location = New System.Drawing.Point(3, espaco)
            but(i).Name = "but" & i
            but(i).Size = New Size(25, 20)
            but(i).FlatStyle = Windows.Forms.FlatStyle.Popup
            but(i).BackColor = Color.White
            fig.Dispose()
            AddHandler but(i).Click, AddressOf apertaBotao
            'cria as caixas de texto e propriedades
            panel.Controls.Add(but(i))

            caixaMin(i) = New TextBox
            caixaMin(i).BorderStyle = BorderStyle.FixedSingle
            caixaMin(i).Location = New System.Drawing.Point(86, espaco)
            caixaMin(i).Name = "textoMin" & i
            caixaMin(i).Size = New Size(88, 20)

            ' The first lower end is read-only and has no handler, which lets perdeFocoMin always
            ' read row i - 1.
            If i = 0 Then
                caixaMin(i).Text = Format$(stats.Min, "0.000000")
                caixaMin(i).ReadOnly = True
            Else
                ' Starting just above the previous break keeps the >= / <= ranges counted by
                ' calcula from overlapping.
                caixaMin(i).Text = Format$(classes.Break(i - 1) + 0.000001, "0.000000")
                AddHandler caixaMin(i).LostFocus, AddressOf perdeFocoMin
            End If
            panel.Controls.Add(caixaMin(i))

            caixaMax(i) = New TextBox
            caixaMax(i).BorderStyle = BorderStyle.FixedSingle
            caixaMax(i).Location = New System.Drawing.Point(180, espaco)
            caixaMax(i).Name = "textoMax" & i
            caixaMax(i).Size = New Size(88, 20)
            caixaMax(i).TabIndex = i
            ' The last upper end stays at the data maximum with no handler, so perdeFocoMax can
            ' always read row i + 1.
            If i < classes.BreakCount Then
                caixaMax(i).Text = Format$(classes.Break(i), "0.000000")
                AddHandler caixaMax(i).LostFocus, AddressOf perdeFocoMax
            Else
                caixaMax(i).Text = Format$(stats.Max, "0.000000")
                caixaMax(i).ReadOnly = True
            End If
            panel.Controls.Add(caixaMax(i))

            lab(i) = New Label
            lab(i).ForeColor = Color.Blue
            lab(i).Location = New System.Drawing.Point(32, espaco)
            lab(i).Name = "lab" & i
            lab(i).Size = New Size(44, 20)
            lab(i).Text = i
            lab(i).TextAlign = ContentAlignment.BottomRight
            panel.Controls.Add(lab(i))

            espaco += 22
        Next

        valores = valoresAux
        calcula()
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Only the first BreakCount upper ends are read, so valores has exactly as many entries as the
    ''' renderer has breaks.
    ''' </summary>
    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click

        ok = True
        Dim i As Integer
        Dim valoresAux(classes.BreakCount - 1) As Double
        For i = 0 To classes.BreakCount - 1
            valoresAux(i) = Convert.ToDouble(caixaMax(i).Text)
        Next
        valores = valoresAux
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ok = False
        Me.Close()
    End Sub



    ''' <summary>
    ''' Validates an edited lower end and, when it is accepted, sets the previous row's upper end to
    ''' 0.000001 below it.
    ''' </summary>
    Private Sub perdeFocoMin(ByVal sender As Object, ByVal e As System.EventArgs)

        If executeMin Then
            executeMin = False
            Dim i As Integer
            Dim texto As TextBox
            texto = CType(sender, TextBox)
            Dim teste As Double
            ' Text that does not parse is replaced by the value derived from the previous row's
            ' upper end.
            If Not Double.TryParse(texto.Text, teste) Then
                i = Array.IndexOf(caixaMin, texto)
                texto.Text = Format$(Convert.ToDouble(caixaMax(i - 1).Text) + 0.000001, "0.000000")
                executeMin = True
                Exit Sub
            End If
            ' The 0.000001 offset is taken off first, so the value the previous row's max would
            ' receive must lie strictly inside the data range.
            If teste - 0.000001 <= Convert.ToDouble(caixaMin(0).Text) Then
                MsgBox("tem que ser maior que o numero inicial")
            Else
                If teste - 0.000001 >= Convert.ToDouble(caixaMax(classes.BreakCount).Text) Then
                    MsgBox("tem que ser menor que o número final")
                Else
                    For i = 0 To classes.BreakCount
                        If texto.Name = caixaMin(i).Name Then
                            ' It must stay above the previous row's lower end, or that row would
                            ' become empty or inverted.
                            If teste - 0.000001 <= Convert.ToDouble(caixaMin(i - 1).Text) Then
                                MsgBox("tem que ser maior que o anterior")
                            Else
                                If i <> classes.BreakCount Then
                                    If teste >= Convert.ToDouble(caixaMin(i + 1).Text) Then
                                        MsgBox("tem que ser menor que o proximo")
                                    Else
                                        texto.Text = Format$(teste, "0.000000")
                                        ' Example: typing 15 in row 1 sets row 0's upper end to
                                        ' 14.999999.
                                        caixaMax(i - 1).Text = Format$(teste - 0.000001, "0.000000")
                                    End If
                                Else
                                    texto.Text = Format$(teste, "0.000000")
                                    caixaMax(i - 1).Text = Format$(teste - 0.000001, "0.000000")
                                End If
                            End If
                            ' This is reached for the matched row whether or not the value was
                            ' accepted, so the counts follow whatever the boxes hold.
                            executeMin = True
                            calcula()
                            Exit Sub
                        End If
                    Next
                End If

            End If
            executeMin = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors perdeFocoMin for upper ends: an accepted value moves the next row's lower end to
    ''' 0.000001 above it.
    ''' </summary>
    Private Sub perdeFocoMax(ByVal sender As Object, ByVal e As System.EventArgs)
        If executeMax Then
            executeMax = False
            Dim i As Integer
            Dim texto As TextBox
            texto = CType(sender, TextBox)
            Dim teste As Double
            ' Text that does not parse falls back to just below the next row's lower end.
            If Not Double.TryParse(texto.Text, teste) Then
                i = Array.IndexOf(caixaMax, texto)
                texto.Text = Format$(Convert.ToDouble(caixaMin(i + 1).Text) - 0.000001, "0.000000")
                executeMax = True
                Exit Sub
            End If
            ' Unlike the lower-end check, these bounds compare the typed value without an offset.
            If teste <= Convert.ToDouble(caixaMin(0).Text) Then
                MsgBox("tem que ser maior que o numero inicial")
            Else
                If teste >= Convert.ToDouble(caixaMax(classes.BreakCount).Text) Then
                    MsgBox("tem que ser menor que o número final")
                Else
                    For i = 0 To classes.BreakCount
                        If texto.Name = caixaMax(i).Name Then
                            ' If the value reaches the next row's upper end, the box is restored
                            ' from the next row's lower end.
                            If teste >= Convert.ToDouble(caixaMax(i + 1).Text) Then
                                MsgBox("tem que ser menor que o proximo")
                                texto.Text = Format$(Convert.ToDouble(caixaMin(i + 1).Text) - 0.000001, "0.000000")
                            Else
                                ' Row 0 has no previous upper end; its lower bound was already
                                ' checked against the data minimum.
                                If i <> 0 Then
                                    If teste <= Convert.ToDouble(caixaMax(i - 1).Text) Then
                                        MsgBox("tem que ser maior que o anterior")
                                    Else
                                        texto.Text = Format$(teste, "0.000000")
                                        ' Example: typing 12 in row 0 sets row 1's lower end to
                                        ' 12.000001.
                                        caixaMin(i + 1).Text = Format$(teste + 0.000001, "0.000000")
                                    End If
                                Else
                                    texto.Text = Format$(teste, "0.000000")
                                    caixaMin(i + 1).Text = Format$(teste + 0.000001, "0.000000")
                                End If
                            End If
                            calcula()
                            executeMax = True
                            Exit Sub
                        End If
                    Next
                End If

            End If
            executeMax = True
        End If
    End Sub
    ''' <summary>
    ''' Runs one layer query per row with that row's bounds and shows the number of matching records
    ''' in the row's label.
    ''' </summary>
    Public Sub calcula()
        Dim i As Integer
        For i = 0 To classes.BreakCount
            Dim sql As String
            ' Example: for a field AREA with bounds 10.000001 and 20, the query is "(AREA >=
            ' 10.000001) AND (AREA <= 20.000000) order by FeatureID".
            sql = "(" & classes.Field & " >= " & Format$(Convert.ToDouble(caixaMin(i).Text), "0.000000") & ") AND (" & classes.Field & " <= " & Format$(Convert.ToDouble(caixaMax(i).Text), "0.000000") & ") order by FeatureID"
            ' Format$ follows the current culture and may write a decimal comma, but the
            ' expression needs a point.
            sql = sql.Replace(",", ".")
            Dim rs As Recordset = mapa.SearchExpression(sql)
            Dim testeq As Integer = rs.Count
            ' A count of -1 is shown as zero.
            If rs.Count = -1 Then
                quantidade(i) = 0
            Else
                quantidade(i) = rs.Count
            End If
            lab(i).Text = quantidade(i)
        Next

    End Sub

    ''' <summary>
    ''' Finds the clicked row by button name and opens frmStilos on its symbol, copying the chosen
    ''' settings back only if that form reports ok.
    ''' </summary>
    Private Sub apertaBotao(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim botao As Button
        botao = CType(sender, Button)
        Dim i As Integer
        For i = 0 To classes.BreakCount
            If botao.Name = but(i).Name Then

                Dim simbolos As New frmStilos(classes.Symbol(i))
                simbolos.ShowDialog()
                If simbolos.ok Then
                    classes.Symbol(i).Color = simbolos.simbolo.Color
                    classes.Symbol(i).Size = simbolos.simbolo.Size
                    classes.Symbol(i).Style = simbolos.simbolo.Style
                    ' Outline settings apply to every symbol type except lines; font, character
                    ' index and rotation apply only to points.
                    If classes.SymbolType <> SymbolTypeConstants.moLineSymbol Then
                        classes.Symbol(i).Outline = simbolos.simbolo.Outline
                        classes.Symbol(i).OutlineColor = simbolos.simbolo.OutlineColor
                    End If
                    If classes.SymbolType = SymbolTypeConstants.moPointSymbol Then
                        classes.Symbol(i).Font = simbolos.simbolo.Font
                        classes.Symbol(i).CharacterIndex = simbolos.simbolo.CharacterIndex
                        classes.Symbol(i).Rotation = simbolos.simbolo.Rotation
                    End If
                    inicio(i)

                End If
                simbolos.Dispose()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds one row's button image from its current symbol; il is cleared first, so the new
    ''' image is always taken from index 0.
    ''' </summary>
    Public Sub inicio(ByVal indice As Integer)
        il.Images.Clear()
        Dim i As Integer
        Dim figura As Figuras = New Figuras(1, 1, "ESPECIAL", classes.Symbol(indice))

        Dim fig As Bitmap = figura.gerar()
        il.Images.Add(fig)
        figura = Nothing

        but(indice).Image = il.Images(0)
        fig.Dispose()
    End Sub

End Class
