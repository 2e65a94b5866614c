' Dialog that lets a user build a filter expression for a map layer file and hands it back to the
' caller. The caller sets nomedoarquivo before showing the form. Load opens that file with
' MapObjectsLT2, fills the field list and keeps the layer's recordset in record so the values of a
' field can be listed. Buttons and double-clicks append fields, operators and values as text to
' RichTextBoxSQL, and tipodocampo decides how each value is written. OK runs the text as a test
' search and, when 1 to 32767 features match, stores it in FraseSQL, sets ok to True and closes;
' every other way of closing leaves ok False. Message texts start in English and are replaced by
' translated rows when the Traducao lookup succeeds.
Option Strict Off
Option Explicit On
Partial Public Class frmStiloFilter
    Public indice As Integer
    Dim Arquivos() As String
    ''' <summary>
    ''' Recordset of the layer opened in Load. ButtonValues_Click walks it, so Show Values depends
    ''' on Load having found a valid layer.
    ''' </summary>
    Dim record As MapObjectsLT2.Recordset
    ''' <summary>
    ''' Type code of the field whose values were last listed. Only ButtonValues_Click sets it, and
    ''' the two value-inserting handlers read it. Changing the field clears the value list, so any
    ''' value that can be inserted came from the field this code describes.
    ''' </summary>
    Dim tipodocampo As Short
    Public QueryName As String
    Public ArquivoSelecionado As String
    ''' <summary>
    ''' Accepted expression exactly as typed, without the ordering clause that ButtonOK_Click adds
    ''' for its test search.
    ''' </summary>
    Public FraseSQL As String
    ''' <summary>
    ''' Result flag for the caller. It is False from Load onward and after Cancel, and True only
    ''' after ButtonOK_Click accepts the expression.
    ''' </summary>
    Public ok As Boolean
    ''' <summary>
    ''' Last selected field name. ListBoxFields_SelectedIndexChanged compares against it so the
    ''' values are cleared only when the field really changes.
    ''' </summary>
    Public FieldAnterior As String
    Public posicao As Integer
    Public temacorrente As MapObjectsLT2.MapLayer

    Public time As Integer = 0
    ''' <summary>
    ''' Path of the layer file. It must be set before the form loads, because both Load and
    ''' ButtonOK_Click open it.
    ''' </summary>
    Public nomedoarquivo As String
    ''' <summary>
    ''' Nineteen message strings (indices 0 to 18). inicializaMensagens fills them with defaults and
    ''' traduz may overwrite them.
    ''' </summary>
    Public msg(18) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Defaults go in first, so any message traduz does not replace still has text, as do all
        ' of them when the translation is unavailable. Both calls come after InitializeComponent
        ' because traduz sets control captions and tooltips.
        Call inicializaMensagens()
        Call traduz()

        ' ButtonValues is wired here rather than by a Handles clause. Adding a Handles clause as
        ' well would run the listing twice per click.
        AddHandler ButtonValues.Click, AddressOf ButtonValues_Click
    End Sub
    Private Sub frmFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ok = False

        Dim Layer As MapObjectsLT2.MapLayer
        Dim TableDesc As MapObjectsLT2.TableDesc
        Dim i As Integer
        Dim f As Integer

        Layer = New MapObjectsLT2.MapLayer
        temacorrente = New MapObjectsLT2.MapLayer
        ' Assigning File can throw. In that case both lists are emptied, msg(1) is shown and
        ' record stays unset. The emptied field list makes ButtonValues_Click exit on its
        ' no-selection check before it touches record.
        Try
            Layer.File = nomedoarquivo
            temacorrente.File = nomedoarquivo
        Catch ex As Exception

            ListBoxFields.Items.Clear()
            RichTextBoxSQL.Clear()
            Call MsgBox(msg(1), MsgBoxStyle.Critical, msg(0)) 'The selected feature is not valid.
            Exit Sub
        End Try
        Layer.File = nomedoarquivo
        temacorrente.File = nomedoarquivo

        ' A file that opens without throwing can still be invalid as a layer, and that case is
        ' reported with msg(2).
        If Layer.Valid Then
            record = Layer.Records
            TableDesc = record.TableDesc
            ListBoxFields.Items.Clear()
            ' Field names are listed in TableDesc order, so a list index equals the field index
            ' that ButtonValues_Click passes to FieldType.
            For i = 0 To TableDesc.FieldCount - 1
                ListBoxFields.Items.Add(TableDesc.FieldName(i))
            Next i
            ' Selecting the first field raises ListBoxFields_SelectedIndexChanged, which clears
            ' the value list and records the field in FieldAnterior.
            ListBoxFields.SelectedItem = ListBoxFields.Items(0)
        Else
            ListBoxFields.Items.Clear()
            RichTextBoxSQL.Clear()
            Call MsgBox(msg(2), MsgBoxStyle.Critical, msg(0)) 'The selected feature is not valid.
        End If

    End Sub
    ''' <summary>
    ''' Show Values: lists the distinct values of the selected field in ListBoxValues and keeps the
    ''' field's type code for quoting. A layer of 10000 records or more asks first (msg(5)), and
    ''' at most 32767 values are listed (msg(6)).
    ''' </summary>
    Private Sub ButtonValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListBoxFields.SelectedIndex < 0 Then Exit Sub
        ' The count is of records in the layer, not of values. The question is asked before
        ' anything is read, and answering No leaves the value list unchanged.
        If record.Count >= 10000 Then
            If MsgBox(msg(5), MsgBoxStyle.YesNo + MsgBoxStyle.Question, msg(0)) = MsgBoxResult.No Then Exit Sub
        End If
        Dim valores As New MapObjectsLT2.Strings
        Try
            ' The type is stored before reading so that the value handlers write values for this
            ' field. Any exception while reading shows msg(18) and leaves the old value list in
            ' place.
            tipodocampo = record.TableDesc.FieldType(ListBoxFields.SelectedIndex)
            record.MoveFirst()
            Do While Not record.EOF
                ' Each record's value is read by field name as text. The loop leaves the recordset
                ' at EOF.
                valores.Add(record.Fields(CStr(ListBoxFields.SelectedItem)).ValueAsString)
                record.MoveNext()
            Loop
        Catch erro As Exception
            MsgBox(msg(18), MsgBoxStyle.Critical, msg(0))
            Exit Sub
        End Try
        Dim n As Integer = valores.Count
        ' Only the first 32767 entries are copied. For example, 40000 values give a warning and
        ' list items 0 to 32766.
        If n > 32767 Then
            MsgBox(msg(6), MsgBoxStyle.Exclamation, msg(0))
            n = 32767
        End If
        ListBoxValues.Items.Clear()
        Dim i As Integer
        For i = 0 To n - 1
            ListBoxValues.Items.Add(valores.Item(i))
        Next
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ok = False
        Me.Close()
    End Sub
    Private Sub ListBoxValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxValues.SelectedIndexChanged
        ' The Focused test copies only choices the user makes in the list. When
        ' TextBoxValue_TextChanged moves the selection, the focus is in the text box, so the text
        ' being typed is not overwritten.
        If ListBoxValues.Focused Then
            TextBoxValue.Text = ListBoxValues.SelectedItem
        End If
    End Sub
    Private Sub ListBoxFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxFields.DoubleClick
        RichTextBoxSQL.AppendText(ListBoxFields.SelectedItem & " ")
        RichTextBoxSQL.Focus()
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        RichTextBoxSQL.AppendText(ListBoxFields.SelectedItem & " ")
    End Sub
    Private Sub ListBoxValues_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxValues.DoubleClick
        ' Type codes 0 and 8 are written as quoted literals with each single quote doubled, so
        ' O'Brien becomes 'O''Brien'. Every other type is written bare with commas turned into
        ' dots, so 3,5 becomes 3.5. A double-click with nothing selected gives Nothing and appends
        ' nothing.
        If tipodocampo = 0 Or tipodocampo = 8 Then
            Dim str As String
            str = ListBoxValues.SelectedItem
            If Not IsNothing(str) Then
                str = str.Replace(Chr(39), "''")
                RichTextBoxSQL.AppendText("'" & str & "' ")
            End If
        Else
            Dim grr As String
            grr = ListBoxValues.SelectedItem
            If Not IsNothing(grr) Then
                grr = grr.Replace(",", ".")
                RichTextBoxSQL.AppendText(grr & " ")
            End If
        End If
    End Sub
    Private Sub ButtonIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIgual.Click
        RichTextBoxSQL.AppendText("= ")
    End Sub
    Private Sub ButtonMaiorIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaiorIgual.Click
        RichTextBoxSQL.AppendText("<= ")
    End Sub
    Private Sub ButtonMenorIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenorIgual.Click
        RichTextBoxSQL.AppendText(">= ")
    End Sub
    Private Sub ButtonDiferente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDiferente.Click
        RichTextBoxSQL.AppendText("<> ")
    End Sub
    Private Sub ButtonMaior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaior.Click
        RichTextBoxSQL.AppendText("< ")
    End Sub
    Private Sub ButtonMenor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenor.Click
        RichTextBoxSQL.AppendText("> ")
    End Sub
    Private Sub ButtonParenteses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonParenteses.Click
        RichTextBoxSQL.AppendText("() ")
    End Sub
    Private Sub Buttonand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonand.Click
        RichTextBoxSQL.AppendText("AND ")
    End Sub
    Private Sub Buttonor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonor.Click
        RichTextBoxSQL.AppendText("OR ")
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Same writing rules as ListBoxValues_DoubleClick. The empty-Text check takes the place of
        ' the Nothing test in the quoted branch, because Text is empty when no value is selected.
        If ListBoxValues.Text = "" Then Exit Sub

        If tipodocampo = 0 Or tipodocampo = 8 Then
            Dim str As String
            str = ListBoxValues.SelectedItem
            str = str.Replace(Chr(39), "''")
            RichTextBoxSQL.AppendText("'" & str & "' ")
        Else
            Dim grr As String
            grr = ListBoxValues.SelectedItem
            If Not IsNothing(grr) Then
                grr = grr.Replace(",", ".")
                RichTextBoxSQL.AppendText(grr & " ")
            End If
        End If
    End Sub
    Private Sub ListBoxFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFields.SelectedIndexChanged


        ' Comparing with the previous name keeps a reselection of the same field from discarding
        ' the listed values. Clearing TextBoxValue also raises TextBoxValue_TextChanged against
        ' the now empty list.
        If FieldAnterior <> ListBoxFields.SelectedItem Then

            ListBoxValues.Items.Clear()
            TextBoxValue.Text = ""
        End If
        FieldAnterior = ListBoxFields.SelectedItem

    End Sub
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Dim Layer As MapObjectsLT2.MapLayer
        Dim message As String
        Dim Results As MapObjectsLT2.Recordset

        ' Checks run in order: a selected field (msg(12)), then non-empty text (msg(7)), then the
        ' test search. Each failure keeps the dialog open with ok False.
        If ListBoxFields.SelectedIndices.Count > 0 Then
            If RichTextBoxSQL.Text = "" Then

                Call MsgBox(msg(7), MsgBoxStyle.Critical, msg(0))
            Else
                Layer = New MapObjectsLT2.MapLayer
                Layer.File = nomedoarquivo
                Dim joselito As String
                ' retornaString returns its argument unchanged, so the searched and stored
                ' expression is exactly the typed text.
                joselito = retornaString(RichTextBoxSQL.Text)
                ' A space is always put before the clause, so it joins as "... order by FeatureID"
                ' whether or not the typed text ends in a space.
                Results = Layer.SearchExpression(joselito & " order by FeatureID")

                ' Only a result of 1 to 32767 features is accepted. Zero shows msg(11) and more
                ' than that shows msg(8); both leave the text in place for editing.
                If Results.Count > 0 Then
                    If Results.Count > 32767 Then
                        Call MsgBox(msg(8), MsgBoxStyle.Exclamation, msg(0))
                        Exit Sub
                    End If
                    FraseSQL = joselito
                    ok = True
                    Me.Close()
                Else
                    Call MsgBox(msg(11), MsgBoxStyle.Critical, "EvtaRa")
                    Exit Sub
                End If
            End If
        Else
            Call MsgBox(msg(12), MsgBoxStyle.Critical, "EvtaRa")
            Exit Sub
        End If
    End Sub
    Private Sub TextBoxValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxValue.TextChanged
        Dim I As Integer
        Dim str As String

        str = TextBoxValue.Text
        ' FindString picks the first item that starts with the typed text, ignoring case, and
        ' returns -1 when none does, which clears the selection. For example, typing Ri selects
        ' the first value beginning with Ri.
        I = ListBoxValues.FindString(str)
        ListBoxValues.SelectedIndex = I
    End Sub
    Private Sub ButtonClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        RichTextBoxSQL.Clear()
    End Sub
    Private Sub btUnder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btUnder.Click
        RichTextBoxSQL.AppendText("_ ")
    End Sub
    Private Sub btPorCento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPorCento.Click
        RichTextBoxSQL.AppendText("% ")
    End Sub
    Private Sub btIs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btIs.Click
        RichTextBoxSQL.AppendText("IS ")
    End Sub
    Private Sub btNot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNot.Click
        RichTextBoxSQL.AppendText("NOT ")
    End Sub
    Private Sub btNull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNull.Click
        RichTextBoxSQL.AppendText("NULL ")
    End Sub
    Private Sub btLike_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLike.Click
        RichTextBoxSQL.AppendText("LIKE ")
    End Sub
    ''' <summary>
    ''' Returns the text unchanged. ButtonOK_Click passes every expression through it before
    ''' searching and storing.
    ''' </summary>
    Private Function retornaString(ByVal str As String) As String
        Return str
    End Function
    ''' <summary>
    ''' msg(0) is the title of every error box except the two in ButtonOK_Click that use a fixed
    ''' title.
    ''' </summary>
    Public Sub inicializaMensagens()
        msg(0) = "Error"
        msg(1) = "The selected feature is not valid."
        msg(2) = "The selected feature is not valid."
        msg(3) = "The selected feature is not valid."
        msg(4) = "The selected feature is not valid."
        msg(5) = "This operation can be slow. Do you want continue?"
        msg(6) = "The number of different values reached the limit and only the first 32767 will be presented in the List View"
        msg(7) = "The filter expression is not defined."
        msg(8) = "The query expression you definied returned more than 32767 features. Try Again!"
        msg(9) = "To complete this operation you have to insert a Query Name!"
        msg(10) = "The Query Name length is too large"
        msg(11) = "The query expression you definied returned no values. Try Again!"
        msg(12) = "The query expression contain a syntax error. Select a field in the Field List."
        msg(13) = " (Disable)"
        msg(14) = " (Failed)"
        msg(15) = "Select from " 'select from
        msg(16) = " where:" 'where
        msg(17) = "Query " 'Query
        msg(18) = "It was not possible to execute the operation because the name of the selected field is invalid."

    End Sub
    Public Sub traduz()
        ' When the lookup reports ok, texts are taken from Linhas at column coluna(0). Otherwise
        ' nothing changes and the defaults from inicializaMensagens remain.
        Dim t As New Traducao(10)
        With t
            If .ok = True Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))
                msg(4) = .Linhas(4)(.coluna(0))
                msg(5) = .Linhas(5)(.coluna(0))
                msg(6) = .Linhas(6)(.coluna(0))
                msg(7) = .Linhas(7)(.coluna(0))
                msg(8) = .Linhas(8)(.coluna(0))

                msg(9) = .Linhas(9)(.coluna(0))
                msg(10) = .Linhas(10)(.coluna(0))
                msg(11) = .Linhas(11)(.coluna(0))
                msg(12) = .Linhas(12)(.coluna(0))
                msg(13) = .Linhas(13)(.coluna(0)) '" (Disable)"
                msg(14) = .Linhas(14)(.coluna(0))  '" (Failed)"
                ' Rows 15 and 16 are not read, so msg(15) and msg(16) keep their defaults. msg(17)
                ' gets a trailing space appended to the translated text.
                msg(17) = .Linhas(17)(.coluna(0)) & " "   'Query
                ' From row 18 onward the rows feed button captions, tooltips, labels and the title
                ' rather than msg, and several row numbers are skipped.
                ButtonValues.Text = .Linhas(18)(.coluna(0))
                ButtonOK.Text = .Linhas(19)(.coluna(0))
                ButtonCancel.Text = .Linhas(20)(.coluna(0))
                ButtonClear.Text = .Linhas(21)(.coluna(0))
                tt.SetToolTip(btPorCento, .Linhas(22)(.coluna(0)))
                tt.SetToolTip(btUnder, .Linhas(23)(.coluna(0)))
                tt.SetToolTip(btNull, .Linhas(25)(.coluna(0)))
                tt.SetToolTip(btIs, .Linhas(27)(.coluna(0)))
                tt.SetToolTip(btNot, .Linhas(29)(.coluna(0)))
                tt.SetToolTip(btLike, .Linhas(31)(.coluna(0)))
                tt.SetToolTip(Buttonor, .Linhas(33)(.coluna(0)))
                tt.SetToolTip(Buttonand, .Linhas(35)(.coluna(0)))
                tt.SetToolTip(ButtonMaiorIgual, .Linhas(36)(.coluna(0)))
                tt.SetToolTip(ButtonMenorIgual, .Linhas(37)(.coluna(0)))
                tt.SetToolTip(ButtonDiferente, .Linhas(38)(.coluna(0)))
                tt.SetToolTip(ButtonMaior, .Linhas(39)(.coluna(0)))
                tt.SetToolTip(ButtonMenor, .Linhas(40)(.coluna(0)))
                tt.SetToolTip(ButtonParenteses, .Linhas(41)(.coluna(0)))
                tt.SetToolTip(ButtonIgual, .Linhas(42)(.coluna(0)))
                Label4.Text = .Linhas(46)(.coluna(0))
                Label5.Text = .Linhas(47)(.coluna(0))

                Me.Text = .Linhas(49)(.coluna(0))
                ' msg(18) comes from row 50, not row 18, because row 18 supplies the ButtonValues
                ' caption.
                msg(18) = .Linhas(50)(.coluna(0))

            End If
        End With
        t = Nothing
    End Sub
End Class
