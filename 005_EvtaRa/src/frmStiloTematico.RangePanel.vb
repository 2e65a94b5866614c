Imports MapObjectsLT2                   'dll principal para usar o objeto MapObjects
Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the captions and msg() from the translation table. If .ok is False nothing is changed,
    ''' so msg keeps whatever it held and cbClassification is not refilled.
    ''' </summary>
    Public Sub traduz()
        'rotina responsavel pela tradução das palavras desta tela

        Dim trad As New Traducao(25)

        With trad
            If .ok = True Then      ' flag indica que a tradução foi um sucesso

                'tabControl Color Layer
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))             'Classes
                Me.TabPage1.Text = .Linhas(4)(.coluna(0))
                Me.btCustom.Text = .Linhas(5)(.coluna(0))
                Me.cbOutlineUnique.Text = .Linhas(6)(.coluna(0))
                Me.lbField.Text = .Linhas(7)(.coluna(0))
                Me.Label9.Text = .Linhas(8)(.coluna(0))
                Me.Label5.Text = .Linhas(9)(.coluna(0))
                Me.Label4.Text = .Linhas(10)(.coluna(0))
                Me.cbOutlineRanges.Text = .Linhas(11)(.coluna(0))
                Me.Label7.Text = .Linhas(12)(.coluna(0))
                Me.Label10.Text = .Linhas(13)(.coluna(0))
                Me.Label12.Text = .Linhas(14)(.coluna(0))
                Me.Label13.Text = .Linhas(15)(.coluna(0))
                Me.btRefresh.Text = .Linhas(16)(.coluna(0))

                'tabControl Text Layer
                Me.TabPage2.Text = .Linhas(17)(.coluna(0))
                Me.GroupBoxTexto.Text = .Linhas(18)(.coluna(0))
                Me.CheckBoxScaleDependent.Text = .Linhas(19)(.coluna(0))
                Me.Label17.Text = .Linhas(20)(.coluna(0))
                Me.Label16.Text = .Linhas(21)(.coluna(0))
                Me.CheckBoxMask.Text = .Linhas(22)(.coluna(0))
                Me.CheckBoxAllow.Text = .Linhas(23)(.coluna(0))
                Me.Button3.Text = .Linhas(24)(.coluna(0))

                Me.Label3.Text = .Linhas(25)(.coluna(0))
                Me.Label15.Text = .Linhas(26)(.coluna(0))
                Me.Label18.Text = .Linhas(27)(.coluna(0))
                Me.CheckBoxDisplay.Text = .Linhas(28)(.coluna(0))

                Me.btApply.Text = .Linhas(29)(.coluna(0))
                Me.btCancel.Text = .Linhas(30)(.coluna(0))
                Me.btOK.Text = .Linhas(31)(.coluna(0))
                Me.LabelCaption.Text = .Linhas(32)(.coluna(0))
                Me.Text = .Linhas(33)(.coluna(0))

                'atualiza classification
                Me.cbClassification.Items.Clear()
                ' The item order fixes the indexes: msg(3) lands at index 2, which the range edit
                ' handlers select as the manual classification.
                Me.cbClassification.Items.AddRange(New Object() {Me.msg(1), Me.msg(2), Me.msg(3)})

                'Dot Density
                msg(4) = .Linhas(34)(.coluna(0))
                msg(5) = .Linhas(35)(.coluna(0))
                msg(6) = .Linhas(36)(.coluna(0))
                msg(7) = .Linhas(37)(.coluna(0))
                msg(8) = .Linhas(38)(.coluna(0))
                msg(9) = .Linhas(39)(.coluna(0))
                msg(10) = .Linhas(40)(.coluna(0))
                msg(11) = .Linhas(41)(.coluna(0))
                msg(12) = .Linhas(42)(.coluna(0))
                ' msg(13) comes from row 47, after the rows used by the four labels below. It is
                ' the invalid-number message shown by perdeFocoMax.
                msg(13) = .Linhas(47)(.coluna(0))

                Me.lbCor.Text = .Linhas(43)(.coluna(0))
                Me.lbQuantite.Text = .Linhas(44)(.coluna(0))
                Me.lbMin.Text = .Linhas(45)(.coluna(0))
                Me.lbMax.Text = .Linhas(46)(.coluna(0))

            End If
        End With

        trad = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds one row per class. BreakCount breaks give BreakCount + 1 classes, numbered 0 to
    ''' BreakCount. Class cont runs from break cont - 1 up to break cont minus 0.000001. The first
    ''' class starts at the field minimum and the last ends at the field maximum. Example: breaks 10
    ''' and 20 give min..9.999999, 10..19.999999 and 20..max.
    ''' </summary>
    Public Sub iniciaPanel()
        Dim cont As Integer
        Dim icon As Bitmap
        Dim fig As Figuras
        Dim pos As Integer
        Dim min() As Double
        Dim stat As Statistics
        'variavel para definir a ordem em que os controles tem que ser adicionados
        Dim tabcount As Integer

        'limpa os componentes
        il.Images.Clear()
        ' The image list and the panel are emptied so that image cont in il is the icon of class
        ' cont when the buttons take their images below.
        Do While Me.panelRanges.Controls.Count > 0
            Me.panelRanges.Controls(0).Dispose()
        Loop
        Me.panelRanges.Controls.Clear()

        'redimensiona vetores
        ReDim caixaMin(range.BreakCount)
        ' Upper bound BreakCount gives BreakCount + 1 entries, one per class. The min array has
        ' one entry fewer, one per break, and ends up in valores.
        ReDim caixaMax(range.BreakCount)
        ReDim lab(range.BreakCount)
        ReDim but(range.BreakCount)
        ReDim quantidade(range.BreakCount)

        'variavel para controlar o tabcount
        tabcount = 8

        'redimensiona vetor
        ReDim min(range.BreakCount - 1)

        'calicula estatisticas para pegar valor minimo
        stat = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.Records.CalculateStatistics(range.Field)

        ' pos sets the tab order: button, min box and max box in each row, row after row.
        pos = 0

        ' The upper bound is inclusive. The last pass builds the final class, which has no break
        ' of its own, so min() is filled and get_Break(cont) is read only for cont < BreakCount.
        For cont = 0 To range.BreakCount
            'adiciona novo ponto de interrupcao(Breaks)
            If cont < range.BreakCount Then min(cont) = range.get_Break(cont)

            'plota quadrado com a cor da classe nova criada acima
            fig = New Figuras(1, 1, "ESPECIAL", range.get_Symbol(cont))
            but(cont) = New System.Windows.Forms.Button()

            icon = fig.gerar()
            il.Images.Add(icon)

            fig = Nothing

            ' Index cont matches this class only because exactly one image is added per pass after
            ' the list was cleared.
            Me.but(cont).Image = il.Images.Item(cont)
            'atualiza botao com a figura criada
            but(cont).Location = New System.Drawing.Point(3, tabcount)
            but(cont).Name = "but" + CStr(cont)
            but(cont).Size = New System.Drawing.Size(25, 20)
            but(cont).FlatStyle = System.Windows.Forms.FlatStyle.Popup
            but(cont).BackColor = Color.White
            but(cont).TabIndex = pos
            pos = pos + 1

            icon.Dispose()

            'adiciona evento click ao botao que será utilizado para manipular os renderizadores
            AddHandler but(cont).Click, AddressOf Me.apertaBotao

            'adiciona botao no panel
            Me.panelRanges.Controls.Add(but(cont))

            'atualiza caixa de texto com valor minimo
            caixaMin(cont) = New System.Windows.Forms.TextBox
            caixaMin(cont).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            caixaMin(cont).Location = New System.Drawing.Point(86, tabcount)
            caixaMin(cont).Name = "textoMin" + CStr(cont)
            caixaMin(cont).Size = New System.Drawing.Size(88, 20)
            ' The first minimum and the last maximum show the field statistics and are read-only
            ' with no handlers. So the focus handlers never receive caixaMin(0) or
            ' caixaMax(BreakCount).
            If cont = 0 Then
                'se for a primeira caixa de Texto, apresenta o valor minimo do campo
                caixaMin(cont).Text = Microsoft.VisualBasic.Format(stat.Min, "0.000000")
                'valor minimo nao pode ser modificado
                caixaMin(cont).ReadOnly = True
            Else
                'senao eh a primeira caixa, apresenta o valor correspondente ao BreakRange
                caixaMin(cont).Text = Microsoft.VisualBasic.Format(range.get_Break(cont - 1), "0.000000")
                'adiciona evento lostfocus a caixa de texto
                AddHandler caixaMin(cont).LostFocus, AddressOf Me.perdeFocoMin
                AddHandler caixaMin(cont).GotFocus, AddressOf Me.ganhaFoco
                AddHandler caixaMin(cont).KeyPress, AddressOf Me.range_KeyPress
            End If
            caixaMin(cont).TabIndex = pos
            pos = pos + 1

            Me.panelRanges.Controls.Add(caixaMin(cont))

            'atualiza caixa de texto com valor maximo
            caixaMax(cont) = New System.Windows.Forms.TextBox
            caixaMax(cont).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            caixaMax(cont).Location = New System.Drawing.Point(180, tabcount)
            caixaMax(cont).Name = "textoMax" + CStr(cont)
            caixaMax(cont).Size = New System.Drawing.Size(88, 20)
            caixaMax(cont).TabIndex = cont
            ' Each maximum sits 0.000001 below the next class's break, so neighbouring classes do
            ' not share a value in the inclusive counts made by calcula.
            If cont < range.BreakCount Then
                'se nao for a ultima caixa, atualiza caixa com break range - 0.000001
                caixaMax(cont).Text = Microsoft.VisualBasic.Format(range.get_Break(cont) - 0.000001, "0.000000")
                'adiciona evento lostfocus a caixa de texto
                AddHandler caixaMax(cont).LostFocus, AddressOf Me.perdeFocoMax
                AddHandler caixaMax(cont).GotFocus, AddressOf Me.ganhaFoco
                AddHandler caixaMax(cont).KeyPress, AddressOf Me.range_KeyPress
            Else
                'e a ultima caixa, entao atualiza caixa com valor maximo do campo
                caixaMax(cont).Text = Microsoft.VisualBasic.Format(stat.Max, "0.000000")
                'maximo nao pode ser modificado
                caixaMax(cont).ReadOnly = True
            End If
            ' Replaces the TabIndex set above so that the tab order follows pos.
            caixaMax(cont).TabIndex = pos
            pos = pos + 1
            Me.panelRanges.Controls.Add(caixaMax(cont))

            'adiciona label com valor 1..2..3... correspondente a cada poligono
            lab(cont) = New System.Windows.Forms.Label
            lab(cont).ForeColor = Color.Blue
            lab(cont).Location = New System.Drawing.Point(32, tabcount)
            lab(cont).Name = "lab" + CStr(cont)
            lab(cont).Size = New System.Drawing.Size(44, 20)
            lab(cont).Text = CStr(cont)
            lab(cont).TextAlign = ContentAlignment.BottomRight 'alinha valor na Label
            Me.panelRanges.Controls.Add(lab(cont))

            ' Rows are 22 pixels apart, for controls 20 pixels tall.
            tabcount = tabcount + 22

        Next cont

        'define valores
        valores = min

        'atualiza quantidade de polignos nas classes
        calcula()

        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Checks an edited class minimum when the box loses focus. The value must parse. It must lie
    ''' more than 0.000001 above the field minimum and below the field maximum. It must be more than
    ''' 0.000001 above the previous class minimum and, except in the last class, below the next
    ''' class minimum. On success the previous class maximum becomes the value minus 0.000001 and
    ''' the counts are recalculated. On any failure the box goes back to the value stored by
    ''' ganhaFoco. Only the text boxes change; the range breaks are not touched here. x is never 0
    ''' in the loop because caixaMin(0) has no handler, so caixaMin(x - 1) exists.
    ''' </summary>
    Private Sub perdeFocoMin(ByVal sender As Object, ByVal e As System.EventArgs)
        'pega o foco nos valores tipo min
        Dim x As Integer
        Dim caixa As System.Windows.Forms.TextBox
        Dim valor As Double
        Dim valormax, valormin As Double
        Dim valorantigo As Double

        ' executeMin blocks re-entry while the handler runs, for example when a message box takes
        ' the focus. Every exit path sets it back to True.
        If executeMin Then
            executeMin = False
            valorantigo = valordaCaixa
            caixa = CType(sender, System.Windows.Forms.TextBox)
            'verifica valor digitado
            Try
                valor = Convert.ToDouble(caixa.Text)
            Catch ex As Exception
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                executeMin = True
                MsgBox("Valor digitado não é válido")
                Exit Sub
            End Try


            'verifica se esta menor que valor minimo do campo
            If valor - 0.000001 <= Convert.ToDouble(caixaMin(0).Text) Then
                'mensagem amigavel ao usuario
                MsgBox(msg(4))
                'troca o valor da caixa de texto pelo valor anterior a edicao
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
            ElseIf valor - 0.000001 >= Convert.ToDouble(caixaMax(range.BreakCount).Text) Then
                'verifica se esta maior que valor maximo do campo
                'mensagem amigavel ao usuario
                MsgBox(msg(5))
                'troca o valor da caixa de texto pelo valor anterior a edicao
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                'senao esta fora dos valores maximo e minimo do campo, entao
            Else
                'busca o nome da caixa que gerou o evento
                For x = 0 To range.BreakCount
                    'verifica qual foi o botao que gerou o evento
                    If caixa.Name = caixaMin(x).Name Then
                        'verifica a qual intervalo pertence este valor digitado
                        If valor - 0.000001 <= Convert.ToDouble(caixaMin(x - 1).Text) Then
                            'mensagem amigavel ao usuario
                            MsgBox(msg(6))
                            'troca o valor da caixa de texto pelo valor anterior a edicao
                            caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                        Else
                            'verifica se o valor esta dentro do range
                            If x <> range.BreakCount Then
                                If valor >= Convert.ToDouble(caixaMin(x + 1).Text) Then
                                    'mensagem amigavel ao usuario
                                    MsgBox(msg(7))
                                    'troca o valor da caixa de texto pelo valor anterior a edicao
                                    caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                                Else
                                    'atualiza caixas de texto com os valores de seus respectivos limites
                                    caixa.Text = Microsoft.VisualBasic.Format(valor, "0.000000")
                                    ' Example: a minimum of 15 makes the previous maximum
                                    ' 14.999999.
                                    caixaMax(x - 1).Text = Microsoft.VisualBasic.Format(valor - 0.000001, "0.000000")
                                    'seta para classificacao manual
                                    cbClassification.SelectedIndex = 2
                                End If
                            Else
                                'atualiza caixas de texto com os valores de seus respectivos limites
                                caixa.Text = Microsoft.VisualBasic.Format(valor, "0.000000")
                                ' Setting SelectedItem to msg(3) picks the same item as
                                ' SelectedIndex = 2 in the branch above.
                                caixaMax(x - 1).Text = Microsoft.VisualBasic.Format(valor - 0.000001, "0.000000")
                                'seta para classificacao manual
                                cbClassification.SelectedItem = msg(3)
                            End If
                        End If
                        executeMin = True
                        calcula()
                        Exit Sub
                    End If
                Next x
            End If
            executeMin = True
        End If
    End Sub

    ''' <summary>
    ''' Same checks for an edited class maximum, mirrored. The value must lie strictly between the
    ''' field minimum and maximum. It must be below the next class maximum and, except in the first
    ''' class, above the previous class maximum. On success the next class minimum becomes the value
    ''' plus 0.000001. caixaMax(x + 1) always exists because the last maximum has no handler.
    ''' </summary>
    Private Sub perdeFocoMax(ByVal sender As Object, ByVal e As System.EventArgs)
        'pega o foco nos valores tipo max
        Dim x As Integer
        Dim caixa As System.Windows.Forms.TextBox
        Dim valor As Double
        Dim valormax, valormin As Double
        Dim valorantigo As Double

        If executeMax Then
            executeMax = False
            valorantigo = valordaCaixa
            caixa = CType(sender, System.Windows.Forms.TextBox)
            'verifica valor digitado
            Try
                valor = Convert.ToDouble(caixa.Text)
            Catch ex As Exception
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                executeMax = True
                MsgBox(msg(13))
                Exit Sub
            End Try

            'verifica se esta menor que valor minimo do campo
            If valor <= Convert.ToDouble(caixaMin(0).Text) Then
                'mensagem amigavel ao usuario
                MsgBox(msg(8))
                'troca o valor da caixa de texto pelo valor anterior a edicao
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
            ElseIf valor >= Convert.ToDouble(caixaMax(range.BreakCount).Text) Then
                'verifica se esta maior que valor maximo do campo
                'mensagem amigavel ao usuario
                MsgBox(msg(9))
                'troca o valor da caixa de texto pelo valor anterior a edicao
                caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                'senao esta fora dos valores maximo e minimo do campo, entao
            Else
                'busca o nome da caixa que gerou o evento
                For x = 0 To range.BreakCount
                    'verifica qual foi o botao que gerou o evento
                    If caixa.Name = caixaMax(x).Name Then
                        'verifica a qual intervalo pertence este valor digitado
                        If valor >= Convert.ToDouble(caixaMax(x + 1).Text) Then
                            'mensagem amigavel ao usuario
                            MsgBox(msg(11))
                            'troca o valor da caixa de texto pelo valor anterior a edicao
                            caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                        Else
                            'verifica se o valor esta dentro do range
                            If x <> 0 Then
                                If valor <= Convert.ToDouble(caixaMax(x - 1).Text) Then
                                    'mensagem amigavel ao usuario
                                    MsgBox(msg(10))
                                    'troca o valor da caixa de texto pelo valor anterior a edicao
                                    caixa.Text = Microsoft.VisualBasic.Format(valorantigo, "0.000000")
                                Else
                                    'atualiza caixas de texto com os valores de seus respectivos limites
                                    caixa.Text = Microsoft.VisualBasic.Format(valor, "0.000000")
                                    ' Example: a maximum of 19.5 makes the next minimum 19.500001.
                                    caixaMin(x + 1).Text = Microsoft.VisualBasic.Format(valor + 0.000001, "0.000000")
                                    'seta para classificacao manual
                                    cbClassification.SelectedIndex = 2
                                End If
                            Else
                                'atualiza caixas de texto com os valores de seus respectivos limites
                                caixa.Text = Microsoft.VisualBasic.Format(valor, "0.000000")
                                caixaMin(x + 1).Text = Microsoft.VisualBasic.Format(valor + 0.000001, "0.000000")
                                'seta para classificacao manual
                                cbClassification.SelectedIndex = 2
                            End If
                        End If
                        calcula()
                        executeMax = True
                        Exit Sub
                    End If
                Next x
            End If
            executeMax = True
        End If
    End Sub

    ''' <summary>
    ''' Counts the features in each class using the limits in the text boxes, not the range breaks,
    ''' so the counts follow edits not yet written to the renderer. The class numbers put in lab()
    ''' by iniciaPanel are replaced here by the counts.
    ''' </summary>
    Public Sub calcula()
        'rotina responsavel por mostrar a quantidade de poligonos por classe
        Dim cont, quans As Integer
        Dim recset As Recordset
        Dim sql, min1, max1 As String

        'verifica quantidade de poligonos que cada class break respeita
        For cont = 0 To range.BreakCount
            ' Both limits are inclusive. Format follows the current culture, so a comma decimal
            ' separator is turned into a dot for the expression. The replace runs over the whole
            ' string, field name included.
            sql = "(" & range.Field & " >= " & Microsoft.VisualBasic.Format(Convert.ToDouble(caixaMin(cont).Text), "0.000000") & ") AND (" & range.Field & " <= " & Microsoft.VisualBasic.Format(Convert.ToDouble(caixaMax(cont).Text), "0.000000") & ") order by FeatureID"

            'formata numeros para padrao ANSI
            sql = sql.Replace(",", ".")

            'executa commando sql
            recset = mdlGlobal.frmMapa(indice).ptema(indicedomom).pTema.SearchExpression(sql)

            'verifica quantidade de poligonos
            quans = recset.Count
            'renomeia labels com a quantidade correta de poligonos
            If recset.Count = -1 Then quantidade(cont) = 0 Else quantidade(cont) = recset.Count

            ' A Count of -1 is shown as 0.
            lab(cont).Text = CStr(quantidade(cont))
        Next cont

    End Sub

    ''' <summary>
    ''' Finds the clicked button by name and opens the symbol editor for its class. Changes are
    ''' copied only when the dialog reports ok. Outline settings are copied only for non-line
    ''' symbols, and font, character and rotation only for point symbols.
    ''' </summary>
    Private Sub apertaBotao(ByVal sender As Object, ByVal e As System.EventArgs)
        'abre formulario para edicao do smbol
        Dim i As Integer
        Dim botao As System.Windows.Forms.Button
        Dim simb As frmStilos

        botao = CType(sender, System.Windows.Forms.Button)
        For i = 0 To range.BreakCount
            'verifica qual foi o botao que gerou o evento
            If botao.Name = but(i).Name Then
                'chama formulario StyleEdit para customizar o charttype do renderizador
                simb = New frmStilos(range.get_Symbol(i))
                simb.ShowDialog()
                If simb.ok = True Then
                    'seta cursor para "esperando"
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    'define nova cor
                    range.get_Symbol(i).Color = simb.simbolo.Color

                    'define novo size
                    range.get_Symbol(i).Size = simb.simbolo.Size

                    'define novo Style
                    range.get_Symbol(i).Style = simb.simbolo.Style

                    'Marker ou polygon
                    If range.SymbolType <> SymbolTypeConstants.moLineSymbol Then

                        'define novo outline
                        range.get_Symbol(i).Outline = simb.simbolo.Outline

                        'define nova outline color
                        range.get_Symbol(i).OutlineColor = simb.simbolo.OutlineColor

                        Dim x As Integer

                        'verifica se outline esta marcado para todas as classes
                        With range

                            ' The checkbox ends up checked when at least one class has an outline.
                            ' inicio is True only while this runs.
                            inicio = True
                            Me.cbOutlineRanges.Checked = False
                            For x = 0 To .BreakCount
                                If .get_Symbol(x).Outline = True Then
                                    Me.cbOutlineRanges.Checked = True
                                    Exit For
                                End If
                            Next x
                            inicio = False

                        End With

                    End If

                    'se for ponto (marcador com fonte)
                    If range.SymbolType = SymbolTypeConstants.moPointSymbol Then

                        'define font
                        range.get_Symbol(i).Font = simb.simbolo.Font

                        'define novo charactherIndex
                        range.get_Symbol(i).CharacterIndex = simb.simbolo.CharacterIndex

                        'define novo rotation
                        range.get_Symbol(i).Rotation = simb.simbolo.Rotation


                    End If

                    'atualiza icone
                    Me.inicioPanel(i)

                    'seta cursor para "default"
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End If
                Exit For
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Here indice is the class index and hides the form field of the same name used with frmMapa.
    ''' The image list is cleared, so afterwards it holds only this icon. The other buttons keep the
    ''' images they already have.
    ''' </summary>
    Public Sub inicioPanel(ByVal indice As Integer)

        Dim icon As Bitmap
        Dim fig As Figuras

        'limpa imagens carregadas
        Me.il.Images.Clear()


        'plota quadrado com a cor da classe nova criada acima
        fig = New Figuras(1, 1, "ESPECIAL", range.get_Symbol(indice))

        icon = fig.gerar()
        Me.il.Images.Add(icon)

        fig = Nothing

        'atualiza botao com a figura criada
        but(indice).Image = il.Images.Item(0)

        icon.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the box text before editing; perdeFocoMin and perdeFocoMax put it back when an edit
    ''' is rejected. Errors are ignored.
    ''' </summary>
    Private Sub ganhaFoco(ByVal sender As Object, ByVal e As System.EventArgs)
        'rotina utilizada para pegar o valor da caixa para comparacao e tratamento correto do 
        'evento perdeFoco

        Try
            'pega valor da caixa de texto e armazena na varivel valordacaixa, usada como comparacao no evento perdeFoco
            valordaCaixa = sender.Text
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only checks that the text parses. A bad value is replaced by the current dot value.
    ''' </summary>
    Private Sub tbDotValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDotValue.LostFocus
        Dim x As Double

        Try
            x = Convert.ToDouble(tbDotValue.Text)
        Catch ex As Exception
            tbDotValue.Text = dot.DotValue
        End Try

    End Sub

    ''' <summary>
    ''' Accepts codes 46 to 57 (period, slash and digits), 8 (backspace), 22 (Ctrl+V) and 44
    ''' (comma); any other key beeps and is dropped. '-' is not accepted, so negative values cannot
    ''' be typed. Pasted text and slashes get past this filter and are checked again on LostFocus.
    ''' </summary>
    Public Sub range_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim c As Char
        Dim nchar As Integer
        c = e.KeyChar
        nchar = Convert.ToInt16(c)
        If (nchar < 46 Or nchar > 57) And nchar <> 8 And nchar <> 22 And nchar <> 44 Then
            Beep()
            e.Handled = True
        End If
    End Sub

End Class
