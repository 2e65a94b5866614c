' Dialog for building a filter expression on a shapefile layer; on confirm it hands the file, the
' expression and a query name back through public fields. On load it lists the connections, scans
' the first connection's folder for .shp files, opens the first layer and lists its fields.
' Changing the connection or the layer repeats those steps. Field names, values, operators and
' keywords are appended as text to the expression editor, and values are quoted or left bare by
' the field type code read when values are listed. OK runs the expression on the layer and sets ok
' True only when the result and the query name pass its checks.
Option Explicit On 

Imports MapObjectsLT2


''' <summary>
''' Callers read ok after the dialog closes; QueryName, ArquivoSelecionado and FraseSQL hold
''' meaningful output only when ok is True.
''' </summary>
Public Class frmFilter
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' English defaults are filled first, so that every msg slot that traduz leaves untouched
        ' still has text, including slots 15 and 16, which traduz never reads.
        inicializaMensagens()
        traduz()
        ' ButtonValues_Click has no Handles clause, so this is the line that connects it to the
        ' button.
        AddHandler ButtonValues.Click, AddressOf ButtonValues_Click
    End Sub

#End Region

    Public indice As Integer
    ''' <summary>
    ''' Kept index-aligned with ComboBoxLayers: one item is added per file in the same order, even
    ''' for invalid or failing layers. That lets a combo index be used directly on this array.
    ''' </summary>
    Private Arquivos() As String
    ''' <summary>
    ''' Records of the currently loaded layer. It is set only when a layer opens as valid, and
    ''' ButtonValues_Click reads it.
    ''' </summary>
    Private record As Recordset
    ''' <summary>
    ''' Type code of the field whose values were last listed. Codes 0 and 8 make inserted values
    ''' quoted strings, and any other code inserts them bare.
    ''' </summary>
    Private tipodocampo As Short
    Public QueryName As String
    Public ArquivoSelecionado As String
    Public FraseSQL As String
    Public ok As Boolean
    Public FieldAnterior As String
    Public posicao As Integer
    Public temacorrente As MapLayer
    Public time As Integer = 0
    ''' <summary>
    ''' Nineteen message slots, 0 to 18, filled by inicializaMensagens and possibly overwritten by
    ''' traduz.
    ''' </summary>
    Public msg(18) As String

    Private Sub frmFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so a reused form does not report a previous confirmation.
        Me.ok = False
        Dim strTemp, strArquivo, ua As String
        Dim contador As Integer
        Dim lista As TableDesc
        Dim i As Integer

        'atualiza as conexões definidas nos arquivos de projeto
        contador = contaconexao
        Me.ComboBoxConection.Items.Clear()
        For i = 0 To contador - 1
            Me.ComboBoxConection.Items.Add(pconexao(i).Name)
        Next
        ' Items(0) needs at least one connection. Setting Text to that item selects it, so the
        ' connection handler may also run here.
        Me.ComboBoxConection.Text = CStr(Me.ComboBoxConection.Items(0))
        ' The first connection's folder is scanned regardless of which connection ends up
        ' selected.
        Me.Arquivos = System.IO.Directory.GetFiles(pconexao(0).Path, "*.shp")
        If Not IsNothing(Me.Arquivos) AndAlso Me.Arquivos.Length > 0 Then
            Me.ComboBoxLayers.Items.Clear()
            For Each strArquivo In Me.Arquivos
                Dim lay1 As New MapLayer
                strTemp = System.IO.Path.GetFileNameWithoutExtension(strArquivo)
                Try
                    lay1.File = strArquivo
                    strTemp = System.IO.Path.GetFileNameWithoutExtension(strArquivo)
                    ' A layer that opens but is not Valid gets the msg(13) suffix, and one that
                    ' throws gets msg(14). Both are still listed so that positions keep matching
                    ' Arquivos.
                    If lay1.Valid Then
                        Me.ComboBoxLayers.Items.Add(strTemp)
                    Else
                        Me.ComboBoxLayers.Items.Add(strTemp & Me.msg(13))
                    End If

                Catch erro As Exception
                    Me.ComboBoxLayers.Items.Add(strTemp & Me.msg(14))

                End Try
                lay1 = Nothing

            Next
            ' The connection folder holds at least one .shp file here. Setting Text to an item's
            ' exact string selects that item, so pos below is its index.
            Me.ComboBoxLayers.Text = CStr(Me.ComboBoxLayers.Items(0))
            Dim pos As Integer = Me.ComboBoxLayers.SelectedIndex
            Dim f As String = Me.Arquivos(pos)
            Dim layer1 As New MapLayer
            Me.temacorrente = New MapLayer
            Try
                layer1.File = f
                Me.temacorrente.File = f
            Catch w As Exception
                Me.ListBoxFields.Items.Clear()
                Me.RichTextBoxSQL.Clear()
                ' Style 16 is MsgBoxStyle.Critical; on failure the field list and expression are
                ' emptied, so no stale fields remain.
                MsgBox(Me.msg(1), 16, Me.msg(0))
                Exit Sub
            End Try
            layer1.File = f
            Me.temacorrente.File = f
            If layer1.Valid Then
                Me.record = layer1.Records

                lista = Me.record.TableDesc

                Dim b As Integer = 0
                Dim a As Integer = lista.FieldCount
                Me.ListBoxFields.Items.Clear()
                While b < a
                    Me.ListBoxFields.Items.Add(lista.FieldName(b))
                    b += 1
                End While
                ' Selecting the first field raises ListBoxFields_SelectedIndexChanged, which fills
                ' the default query name. This line assumes the table has at least one field.
                Me.ListBoxFields.SelectedItem = Me.ListBoxFields.Items(0)
            Else
                Me.ListBoxFields.Items.Clear()
                Me.RichTextBoxSQL.Clear()
                MsgBox(Me.msg(2), 16, Me.msg(0))
            End If

        End If
    End Sub

    Private Sub ComboBoxConection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxConection.SelectedIndexChanged
        Dim strArquivo, strTemp As String

        ' This local shadows the public indice field, so that field is left unchanged here.
        Dim indice As Integer = Me.ComboBoxConection.SelectedIndex
        ' Only the layer list is rebuilt here. Fields are reloaded when selecting item 0 below
        ' triggers ComboBoxLayers_SelectedIndexChanged.
        Me.Arquivos = System.IO.Directory.GetFiles(pconexao(indice).Path, "*.shp")
        If Not IsNothing(Me.Arquivos) Then
            Me.ComboBoxLayers.Items.Clear()
            For Each strArquivo In Me.Arquivos
                Dim lay1 As New MapLayer
                strTemp = System.IO.Path.GetFileNameWithoutExtension(strArquivo)
                Try
                    lay1.File = strArquivo
                    strTemp = System.IO.Path.GetFileNameWithoutExtension(strArquivo)
                    If lay1.Valid Then
                        Me.ComboBoxLayers.Items.Add(strTemp)
                    Else
                        Me.ComboBoxLayers.Items.Add(strTemp & Me.msg(13))
                    End If
                Catch erro As Exception
                    Me.ComboBoxLayers.Items.Add(strTemp & Me.msg(14))
                End Try
                lay1 = Nothing

            Next
            ' Unlike the load path, an empty folder is tolerated: the list stays empty and nothing
            ' is selected.
            If Me.ComboBoxLayers.Items.Count > 0 Then
                Me.ComboBoxLayers.Text = CStr(Me.ComboBoxLayers.Items(0))
            End If
        End If

        ' The expression and the listed values belong to the previous connection's layers, so both
        ' are discarded.
        Me.RichTextBoxSQL.Clear()
        Me.ListBoxValues.Items.Clear()

    End Sub

    ''' <summary>
    ''' Show Values: lists the distinct values of the selected field in ListBoxValues and keeps the
    ''' field's type code for quoting. A layer of 10000 records or more asks first (msg(5)), and
    ''' at most 32767 values are listed (msg(6)).
    ''' </summary>
    Private Sub ButtonValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing is listed until a field is selected.
        If Me.ListBoxFields.SelectedIndex < 0 Then Exit Sub
        If Me.record.Count >= 10000 Then
            If MsgBox(Me.msg(5), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.msg(0)) = MsgBoxResult.No Then Exit Sub
        End If
        Dim valores As New MapObjectsLT2.Strings
        Try
            ' The list box position equals the TableDesc field index, because fields were added in
            ' order from 0 to FieldCount-1.
            Me.tipodocampo = Me.record.TableDesc.FieldType(Me.ListBoxFields.SelectedIndex)
            Me.record.MoveFirst()
            Do While Not Me.record.EOF
                valores.Add(Me.record.Fields(CStr(Me.ListBoxFields.SelectedItem)).ValueAsString)
                Me.record.MoveNext()
            Loop
        Catch erro As Exception
            ' Any failure while reading records, for example a field name the recordset rejects,
            ' leaves the previous values list untouched.
            MsgBox(Me.msg(18), MsgBoxStyle.Critical, Me.msg(0))
            Exit Sub
        End Try
        Dim n As Integer = valores.Count
        ' For example, 40000 values show the warning and list the first 32767, while exactly 32767
        ' lists all of them without a warning.
        If n > 32767 Then
            MsgBox(Me.msg(6), MsgBoxStyle.Exclamation, Me.msg(0))
            n = 32767
        End If
        Me.ListBoxValues.Items.Clear()
        Dim i As Integer
        For i = 0 To n - 1
            Me.ListBoxValues.Items.Add(valores.Item(i))
        Next
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.ok = False
        ' ok is set False explicitly so the caller sees a cancellation.
        Me.Close()
    End Sub

    Private Sub ComboBoxLayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLayers.SelectedIndexChanged
        Dim i As Integer = Me.ComboBoxLayers.SelectedIndex
        ' Works only because Arquivos and the combo items share positions.
        Dim arquivo As String = Me.Arquivos(i)
        Dim layer1 As New MapLayer
        ' temacorrente is replaced with a fresh layer on the chosen file on every layer change,
        ' before the file is even checked.
        Me.temacorrente = New MapLayer
        Try
            layer1.File = arquivo
            Me.temacorrente.File = arquivo
        Catch erro As Exception
            Me.ListBoxFields.Items.Clear()
            Me.RichTextBoxSQL.Clear()
            MsgBox(Me.msg(3), 16, Me.msg(0))
            Exit Sub
        End Try
        If layer1.Valid Then
            Me.record = layer1.Records

            Dim lista As TableDesc = Me.record.TableDesc


            Dim b As Integer = 0
            Dim a As Integer = lista.FieldCount
            Me.ListBoxFields.Items.Clear()
            While b < a
                Me.ListBoxFields.Items.Add(lista.FieldName(b))
                b += 1
            End While
            'Modificação para Inclusão do layer informado
            Me.lbSelect.Text = Me.msg(15) & Me.ComboBoxLayers.Text & Me.msg(16)
            ' The old expression and values refer to the previous layer's fields, so both are
            ' cleared before a field is selected.
            Me.RichTextBoxSQL.Clear()
            Me.ListBoxValues.Items.Clear()
            Me.ListBoxFields.SelectedItem = Me.ListBoxFields.Items(0)
        Else
            Me.ListBoxFields.Items.Clear()
            Me.RichTextBoxSQL.Clear()
            MsgBox(Me.msg(4), 16, Me.msg(0))
        End If
    End Sub


    Private Sub ListBoxValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxValues.SelectedIndexChanged
        ' The Focused check limits the copy to user clicks. When TextBoxValue_TextChanged sets
        ' SelectedIndex from code, the list is not focused, so the two handlers do not feed each
        ' other.
        If Me.ListBoxValues.Focused Then
            Me.TextBoxValue.Text = CStr(Me.ListBoxValues.SelectedItem)
        End If
    End Sub


    Private Sub ListBoxFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxFields.DoubleClick
        ' Each token is followed by a space, so consecutive insertions stay separated in the
        ' expression.
        Me.RichTextBoxSQL.AppendText(Me.ListBoxFields.SelectedItem & " ")
        Me.RichTextBoxSQL.Focus()
    End Sub

    ''' <summary>
    ''' Same insertion as a double-click on the field list, but focus is not moved to the editor.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.RichTextBoxSQL.AppendText(Me.ListBoxFields.SelectedItem & " ")
    End Sub
    Private Sub ListBoxValues_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxValues.DoubleClick
        ' Type codes 0 and 8 are quoted with embedded quotes doubled: O'Neil becomes 'O''Neil'.
        If Me.tipodocampo = 0 Or Me.tipodocampo = 8 Then
            Dim temp As String = CStr(Me.ListBoxValues.SelectedItem)
            If Not temp Is Nothing Then
                temp = temp.Replace("'", "''")
                Me.RichTextBoxSQL.AppendText("'" & temp & "' ")
            End If
        Else
            ' Other types are inserted bare, with commas turned into dots, so a value shown as
            ' "3,5" becomes 3.5.
            Dim temp As String = CStr(Me.ListBoxValues.SelectedItem)
            If Not temp Is Nothing = True Then
                temp = temp.Replace(",", ".")
                Me.RichTextBoxSQL.AppendText(temp & " ")
            End If
        End If
    End Sub

    Private Sub ButtonIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIgual.Click
        Me.RichTextBoxSQL.AppendText("= ")
    End Sub

    Private Sub ButtonMaiorIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaiorIgual.Click
        Me.RichTextBoxSQL.AppendText("<= ")
    End Sub

    Private Sub ButtonMenorIgual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenorIgual.Click
        Me.RichTextBoxSQL.AppendText(">= ")
    End Sub

    Private Sub ButtonDiferente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDiferente.Click
        Me.RichTextBoxSQL.AppendText("<> ")
    End Sub

    Private Sub ButtonMaior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaior.Click
        Me.RichTextBoxSQL.AppendText("< ")
    End Sub

    Private Sub ButtonMenor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenor.Click
        Me.RichTextBoxSQL.AppendText("> ")
    End Sub

    Private Sub ButtonParenteses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonParenteses.Click
        Me.RichTextBoxSQL.AppendText("() ")
    End Sub

    Private Sub Buttonand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonand.Click
        Me.RichTextBoxSQL.AppendText("AND ")
    End Sub

    Private Sub Buttonor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonor.Click
        Me.RichTextBoxSQL.AppendText("OR ")

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' An empty Text means no value is selected, so nothing is inserted. Otherwise the quoting
        ' follows the same rules as the double-click handler.
        If Me.ListBoxValues.Text = "" Then
        Else
            If Me.tipodocampo = 0 Or Me.tipodocampo = 8 Then
                Dim temp As String = CStr(Me.ListBoxValues.SelectedItem)
                temp = temp.Replace("'", "''")
                Me.RichTextBoxSQL.AppendText("'" & temp & "' ")
            Else
                Dim temp As String = CStr(Me.ListBoxValues.SelectedItem)
                If Not temp Is Nothing = True Then
                    temp = temp.Replace(",", ".")
                    Me.RichTextBoxSQL.AppendText(temp & " ")
                End If
            End If
        End If
    End Sub


    Private Sub ListBoxFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFields.SelectedIndexChanged
        ' The values list is cleared only when the field really changes, since those values came
        ' from the old field.
        If Me.FieldAnterior <> Me.ListBoxFields.SelectedItem Then
            Me.ListBoxValues.Items.Clear()
            Me.TextBoxValue.Text = ""

        End If
        Me.FieldAnterior = CStr(Me.ListBoxFields.SelectedItem)
        ' The default name is rebuilt on every selection and overwrites any typed name. With the
        ' English default, layer "rivers" and field "NAME" give "Query rivers NAME".
        Me.TextBoxQueryName.Text = Me.msg(17) & Me.ComboBoxLayers.Text & " " & Me.FieldAnterior
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' A field selection is required before anything runs, otherwise msg(12) is shown.
        If Me.ListBoxFields.SelectedIndices.Count > 0 Then
            If Me.RichTextBoxSQL.Text = "" Then
                MsgBox(Me.msg(7), 16, Me.msg(0))
            Else
                Dim layer As MapLayer = New MapLayer
                ' A new layer is opened from the selected file, so the search does not depend on
                ' record, which the values listing moved through.
                layer.File = Me.Arquivos(Me.ComboBoxLayers.SelectedIndex)
                Dim lista As Recordset
                Dim SearchClausure As String
                SearchClausure = retornaString(Me.RichTextBoxSQL.Text)
                ' A space is placed before "order by", so an expression such as "POP > 10" becomes
                ' "POP > 10 order by FeatureID". Typed text that ends without a space does not run
                ' together with "order".
                lista = layer.SearchExpression(SearchClausure & " order by FeatureID")
                ' Zero matches show msg(11). More than 32767 matches are rejected before any
                ' output field is set.
                If lista.Count > 0 Then
                    If lista.Count > 32767 Then
                        'Muito grande para manipular
                        MsgBox(Me.msg(8), 48, Me.msg(0))
                        Return
                    End If
                    Me.ArquivoSelecionado = Me.Arquivos(Me.ComboBoxLayers.SelectedIndex)
                    ' FraseSQL stores the expression without the appended order clause. It is
                    ' assigned before the name checks, so it can be set while ok stays False.
                    Me.FraseSQL = SearchClausure
                    If Me.TextBoxQueryName.Text = "" Then
                        MsgBox(Me.msg(9), 48, Me.msg(0))
                        Exit Sub
                    End If
                    ' Names longer than 100 characters are refused; a name of exactly 100 is
                    ' accepted.
                    If Me.TextBoxQueryName.Text.Length > 100 Then

                        MsgBox(Me.msg(10), 48, Me.msg(0))
                        Exit Sub
                    End If
                    Me.QueryName = Me.TextBoxQueryName.Text
                    ' ok is set True only after every check passes, right before closing.
                    Me.ok = True

                    Me.Close()
                Else
                    MsgBox(Me.msg(11), 16, "EvtaRa")
                End If
            End If
        Else
            MsgBox(Me.msg(12), 16, "EvtaRa")
        End If

    End Sub

    Private Sub TextBoxValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxValue.TextChanged
        Dim str As String = Me.TextBoxValue.Text
        ' FindString returns the first item that begins with the typed text, ignoring case, or -1,
        ' which clears the selection. Typing "sa" selects the first item starting with "Sa".
        Dim index As Integer = Me.ListBoxValues.FindString(str)
        Me.ListBoxValues.SelectedIndex = index
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        Me.RichTextBoxSQL.Clear()
    End Sub

    Private Sub btUnder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUnder.Click
        Me.RichTextBoxSQL.AppendText("_ ")
    End Sub

    Private Sub btPorCento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPorCento.Click
        Me.RichTextBoxSQL.AppendText("% ")
    End Sub

    Private Sub btIs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btIs.Click
        Me.RichTextBoxSQL.AppendText("IS ")
    End Sub

    Private Sub btNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNot.Click
        Me.RichTextBoxSQL.AppendText("NOT ")
    End Sub

    Private Sub btNull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNull.Click
        Me.RichTextBoxSQL.AppendText("NULL ")
    End Sub

    Private Sub btLike_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLike.Click
        Me.RichTextBoxSQL.AppendText("LIKE ")
    End Sub

    ''' <summary>
    ''' Returns the text unchanged; ButtonOK_Click passes the expression through it before both
    ''' searching and storing.
    ''' </summary>
    Private Function retornaString(ByVal str As String) As String
        Return str
    End Function

    Public Sub inicializaMensagens()
        Me.msg(0) = "Error"
        Me.msg(1) = "The selected feature is not valid."
        Me.msg(2) = "The selected feature is not valid."
        Me.msg(3) = "The selected feature is not valid."
        Me.msg(4) = "The selected feature is not valid."
        Me.msg(5) = "This operation can be slow. Do you want continue?"
        Me.msg(6) = "The number of different values reached the limit and only the first 32767 will be presented in the List View"
        Me.msg(7) = "The filter expression is not defined."
        Me.msg(8) = "The query expression you definied returned more than 32767 features. Try Again!"
        Me.msg(9) = "To complete this operation you have to insert a Query Name!"
        Me.msg(10) = "The Query Name length is too large"
        Me.msg(11) = "The query expression you definied returned no values. Try Again!"
        Me.msg(12) = "The query expression contain a syntax error. Select a field in the Field List."
        ' Slots 13 and 14 are suffixes added to layer names in the combo, which is why they begin
        ' with a space.
        Me.msg(13) = " (Disable)"
        Me.msg(14) = " (Failed)"
        Me.msg(15) = "Select from "
        Me.msg(16) = " where:"
        Me.msg(17) = "Query "
        Me.msg(18) = "It was not possible to execute the operation because the name of the selected field is invalid."
    End Sub
    Public Sub traduz()
        ' Nothing is changed unless ok is True after construction. Otherwise the English defaults
        ' from inicializaMensagens remain.
        Dim trad As New Traducao(10)


        With trad
            If .ok Then
                ' Every string comes from column coluna(0). Rows 0 to 14 map one-to-one onto
                ' msg(0) to msg(14), while later rows are mapped by hand.
                Me.msg(0) = .Linhas(0).Item(.coluna(0))
                Me.msg(1) = .Linhas(1).Item(.coluna(0))
                Me.msg(2) = .Linhas(2).Item(.coluna(0))
                Me.msg(3) = .Linhas(3).Item(.coluna(0))
                Me.msg(4) = .Linhas(4).Item(.coluna(0))
                Me.msg(5) = .Linhas(5).Item(.coluna(0))
                Me.msg(6) = .Linhas(6).Item(.coluna(0))
                Me.msg(7) = .Linhas(7).Item(.coluna(0))
                Me.msg(8) = .Linhas(8).Item(.coluna(0))
                Me.msg(9) = .Linhas(9).Item(.coluna(0))
                Me.msg(10) = .Linhas(10).Item(.coluna(0))
                Me.msg(11) = .Linhas(11).Item(.coluna(0))
                Me.msg(12) = .Linhas(12).Item(.coluna(0))
                Me.msg(13) = .Linhas(13).Item(.coluna(0))
                Me.msg(14) = .Linhas(14).Item(.coluna(0))
                ' A space is appended to row 17, since it is joined directly before the layer name
                ' in the default query name.
                Me.msg(17) = .Linhas(17).Item(.coluna(0)) & " "
                Me.ButtonValues.Text = .Linhas(18).Item(.coluna(0))
                Me.ButtonOK.Text = .Linhas(19).Item(.coluna(0))
                Me.ButtonCancel.Text = .Linhas(20).Item(.coluna(0))
                Me.ButtonClear.Text = .Linhas(21).Item(.coluna(0))
                ' Tooltip rows are not contiguous: rows 24, 26, 28, 30, 32, 34 and 48 are not read
                ' here.
                Me.tt.SetToolTip(Me.btPorCento, .Linhas(22).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.btUnder, .Linhas(23).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.btNull, .Linhas(25).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.btIs, .Linhas(27).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.btNot, .Linhas(29).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.btLike, .Linhas(31).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.Buttonor, .Linhas(33).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.Buttonand, .Linhas(35).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonMaiorIgual, .Linhas(36).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonMenorIgual, .Linhas(37).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonDiferente, .Linhas(38).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonMaior, .Linhas(39).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonMenor, .Linhas(40).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonParenteses, .Linhas(41).Item(.coluna(0)))
                Me.tt.SetToolTip(Me.ButtonIgual, .Linhas(42).Item(.coluna(0)))
                Me.Label1.Text = .Linhas(43).Item(.coluna(0))
                Me.Label3.Text = .Linhas(44).Item(.coluna(0))
                Me.Label2.Text = .Linhas(45).Item(.coluna(0))
                Me.Label4.Text = .Linhas(46).Item(.coluna(0))
                Me.Label5.Text = .Linhas(47).Item(.coluna(0))
                Me.Text = .Linhas(49).Item(.coluna(0))
                ' msg(18) comes from row 50, not row 18, because row 18 supplies the ButtonValues
                ' caption.
                Me.msg(18) = .Linhas(50).Item(.coluna(0))

            End If
        End With

        trad = Nothing

    End Sub

End Class
