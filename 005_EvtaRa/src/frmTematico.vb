' Lets the user pick a connection folder, one of its shapefile layers and a field, then a thematic
' mode (unique values, class breaks or dot density) with its settings. On OK, the public fields
' (ThematicName, ArquivoSelecionado, CampoSelecionado, Tipo, and range or dot for those modes) are
' filled and ok becomes True, so the caller reads them after the form closes. Arquivos holds the
' full shapefile paths in the same order as the ComboBoxLayers items, and each handler maps the
' combo index back into it. Layer changes and mode buttons call atualizalistboxfields to reload
' tema, the field lists and statistics, and a field selection then resets the nudRanges bounds,
' the default dot value and the thematic name.
Imports MapObjectsLT2
Public Class frmTematico
    Inherits System.Windows.Forms.Form

    Public indice As Integer
    ''' <summary>
    ''' Full paths from GetFiles. Each path adds exactly one ComboBoxLayers item (plain, or with a
    ''' msg(1) or msg(2) suffix), so an item index is also an index into this array.
    ''' </summary>
    Dim Arquivos() As String
    ''' <summary>
    ''' Records of the last layer opened by Load or atualizalistboxfields; only its TableDesc is
    ''' read here.
    ''' </summary>
    Dim record As Recordset
    Dim tipodocampo As Short

    Public ThematicName As String
    Public ArquivoSelecionado As String
    Public CampoSelecionado As String
    Public Tipo As String
    Public Ranges As Integer
    ''' <summary>
    ''' False until ButtonOK_Click passes every check; Load and Cancel reset it, so the caller can
    ''' tell a confirmed thematic from a closed form.
    ''' </summary>
    Public ok As Boolean
    ''' <summary>
    ''' A new renderer replaces this one (and range) when OK is pressed in that mode; the caller
    ''' should read the one matching Tipo.
    ''' </summary>
    Public dot As DotDensityRenderer = New DotDensityRenderer
    Public range As ClassBreaksRenderer = New ClassBreaksRenderer
    ''' <summary>
    ''' pri1 is still True while Load checks RadioButtonUnique, so that handler skips
    ''' atualizalistboxfields before Arquivos has been filled.
    ''' </summary>
    Dim pri1 As Boolean = True
    Dim pri2 As Boolean = True
    ''' <summary>
    ''' Statistics of the field selected in cbFields. It is Nothing when the layer has no Long or
    ''' Double field, and atualizalistboxfields then disables the range and dot modes.
    ''' </summary>
    Public stat As Statistics
    ''' <summary>
    ''' Layer read by the cbFields and ListBoxFields handlers; only atualizalistboxfields sets it.
    ''' </summary>
    Public tema As MapLayer
    ''' <summary>
    ''' Upper bound 16 gives seventeen messages, msg(0) to msg(16), each used by position across the
    ''' form.
    ''' </summary>
    Public msg(16) As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The English defaults must be in place first, because traduz overwrites them only when a
        ' translation loads; traduz also sets control captions, so it must run after
        ' InitializeComponent.
        iniciaMensagens()
        traduz()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmTematico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cont As Integer
        ' A fresh load starts unconfirmed.
        ok = False
        ' pri1 is still True here, so the Unique handler only adjusts the group boxes; pri1 is
        ' cleared right after so later mode changes reload the fields.
        RadioButtonUnique.Checked = True
        pri1 = False
        Dim path, arq As String
        Dim ua As String
        ' The connection combo is filled in pconexao order, so its SelectedIndex can index
        ' pconexao directly in ComboBoxConection_SelectedIndexChanged.
        cont = contaconexao
        ComboBoxConection.Items.Clear()
        Dim i As Integer
        For i = 0 To cont - 1
            ComboBoxConection.Items.Add(pconexao(i).Name)

        Next
        'Associa e atualiza acombobox
        ComboBoxConection.Text = ComboBoxConection.Items.Item(0)
        ' Load lists only the first connection's folder. This requires pconexao to have at least
        ' one entry; a folder with no shapefile leaves the lists empty.
        Arquivos = System.IO.Directory.GetFiles(pconexao(0).Path, "*.shp")

        ' With no shapefile in the folder, every list is left as it was.
        If Not IsNothing(Arquivos) AndAlso Arquivos.Length > 0 Then
            ComboBoxLayers.Items.Clear()

            ' A layer that loads but is not Valid gets the msg(1) suffix, and one whose File
            ' setter throws gets msg(2); either way one item per path keeps the alignment with
            ' Arquivos.
            For Each path In Arquivos
                Dim mapload As MapLayer = New MapLayer
                arq = System.IO.Path.GetFileNameWithoutExtension(path)

                Try
                    mapload.File = path
                    'recupera o arquivo
                    arq = System.IO.Path.GetFileNameWithoutExtension(path)
                    If mapload.Valid = True Then

                        ComboBoxLayers.Items.Add(arq)
                    Else

                        ComboBoxLayers.Items.Add(arq + msg(1))
                    End If
                Catch ex As Exception

                    ComboBoxLayers.Items.Add(arq + msg(2))
                End Try

            Next
            'associa eatualiza o combobox
            ComboBoxLayers.Text = ComboBoxLayers.Items.Item(0)


            ' il indexes Arquivos directly, relying on the item order built above.
            Dim il As Integer = ComboBoxLayers.SelectedIndex

            Dim nomel As String
            nomel = Arquivos(il)


            Dim camada As MapLayer = New MapLayer
            Try
                camada.File = nomel
            Catch ex As Exception

                MsgBox(msg(3), MsgBoxStyle.Critical, msg(0))
                Exit Sub
            End Try
            If camada.Valid = True Then
                record = camada.Records
                Dim tabela As TableDesc = record.TableDesc

                Dim atributo As Integer = 0
                Dim numdeatributos As Integer = tabela.FieldCount
                ListBoxFields.Items.Clear()
                cbFields.Items.Clear()
                ' Only Long and Double fields go into cbFields, because those are the fields
                ' CalculateStatistics is run on.
                While atributo < numdeatributos

                    'adiciona o checkbox correspondente na listbox de atributos
                    If tabela.FieldType(atributo) = FieldTypeConstants.moLong Or tabela.FieldType(atributo) = FieldTypeConstants.moDouble Then
                        cbFields.Items.Add(tabela.FieldName(atributo))
                    End If

                    atributo = atributo + 1
                End While
                ' The first numeric field's statistics fill the six text boxes; when the layer has
                ' no numeric field, the boxes keep their previous values.
                If cbFields.Items.Count > 0 Then
                    cbFields.SelectedIndex = 0
 
                    stat = (camada.Records.CalculateStatistics(cbFields.SelectedItem))
                    tbCount.Text = stat.Count
                    tbMax.Text = stat.Max
                    tbMean.Text = stat.Mean
                    tbMin.Text = stat.Min
                    tbStdDev.Text = stat.StdDev
                    tbSum.Text = stat.Sum
                End If
                atributo = 0
                'adiciona o checkbox correspondente na listbox de atributos
 
                While atributo < numdeatributos
                    ListBoxFields.Items.Add(tabela.FieldName(atributo))
                    atributo = atributo + 1
                End While
                ListBoxFields.SelectedItem = ListBoxFields.Items.Item(0)

                ' Default thematic name is the msg(4) prefix, which ends in a space, followed by
                ' the layer name.
                TextBoxQueryName.Text = msg(4) + ComboBoxLayers.Text
            Else
                MsgBox(msg(5), MsgBoxStyle.Exclamation, msg(0))
            End If
        End If

    End Sub

    Private Sub ComboBoxConection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxConection.SelectedIndexChanged
        'faz a selecao domapa conforme a conexao
        Dim index As Integer
        Dim arq As String
        Dim path As String

        index = ComboBoxConection.SelectedIndex
        ' Arquivos is rebuilt for the chosen connection folder, so later layer lookups and
        ' ButtonOK use paths from that folder.
        Arquivos = System.IO.Directory.GetFiles(pconexao(index).Path, "*.shp")
        'Se o arquivo estiver vazio, nao entra
        If Not IsNothing(Arquivos) Then
            ComboBoxLayers.Items.Clear()

            For Each path In Arquivos
                Dim mapload As MapLayer = New MapLayer
                arq = System.IO.Path.GetFileNameWithoutExtension(path)

                Try
                    mapload.File = path
                    'recupera o arquivo
                    arq = System.IO.Path.GetFileNameWithoutExtension(path)
                    If mapload.Valid = True Then

                        ComboBoxLayers.Items.Add(arq)
                    Else

                        ComboBoxLayers.Items.Add(arq + msg(1))
                    End If
                Catch ex As Exception

                    ComboBoxLayers.Items.Add(arq + msg(2))
                End Try

            Next
            'associa eatualiza o combobox
            If ComboBoxLayers.Items.Count > 0 Then
                ComboBoxLayers.Text = ComboBoxLayers.Items.Item(0)
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Leaves ok False so the caller ignores the thematic fields.
        ok = False
        Me.Close()
    End Sub

    Private Sub ComboBoxLayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLayers.SelectedIndexChanged
        atualizalistboxfields()
    End Sub
    ''' <summary>
    ''' Rebuilds the field lists, statistics and mode controls for the layer selected in
    ''' ComboBoxLayers. tema is set only for a valid layer, so otherwise it keeps the last valid
    ''' one.
    ''' </summary>
    Public Sub atualizalistboxfields()
        Dim il As Integer = ComboBoxLayers.SelectedIndex
        Dim ua As String
        Dim nomel As String
        nomel = Arquivos(il)

        Dim camada As MapLayer = New MapLayer
        ' If the file cannot be opened, the field list is emptied and tema, stat and record keep
        ' their previous values.
        Try
            camada.File = nomel

        Catch ex As Exception

            ListBoxFields.Items.Clear()
            MsgBox(msg(6), MsgBoxStyle.Critical, msg(0))
            Exit Sub
        End Try
        If camada.Valid = True Then
            ' Only a valid layer becomes tema, which the statistics and field handlers then query.
            tema = camada
            record = camada.Records
            Dim tabela As TableDesc = record.TableDesc
            
            Dim atributo As Integer = 0

            Dim numdeatributos As Integer = tabela.FieldCount
            ListBoxFields.Items.Clear()
            'preenche list com campos de datas
            cbFields.Items.Clear()
            'adiciona o checkbox correspondente na listbox de atributos
            
            While atributo < numdeatributos

                'adiciona o checkbox correspondente na listbox de atributos
                If tabela.FieldType(atributo) = FieldTypeConstants.moLong Or tabela.FieldType(atributo) = FieldTypeConstants.moDouble Then
                    cbFields.Items.Add(tabela.FieldName(atributo))
                End If

                atributo = atributo + 1
            End While

            ' Selecting index 0 fires cbFields_SelectedIndexChanged, which recomputes stat from
            ' the tema just set; without numeric fields stat is cleared, and that drives the mode
            ' disabling further down.
            If cbFields.Items.Count > 0 Then
                cbFields.SelectedIndex = 0

            Else
                stat = Nothing
            End If
            ' ativa o dot density caso a camada seja de tipo poligono
            If camada.Symbol.SymbolType = SymbolTypeConstants.moFillSymbol Then
                gbDot.Enabled = True
            Else
                gbDot.Enabled = False
            End If
            atributo = 0
            ' Unique lists every field, while Range and Dot list only Long and Double fields,
            ' since class breaks and dot counts need numbers.
            If RadioButtonUnique.Checked = True Then
                While atributo < numdeatributos

                    ListBoxFields.Items.Add(tabela.FieldName(atributo))
                    atributo = atributo + 1
                End While
            ElseIf RadioButtonRange.Checked = True Or RadioButtonDot.Checked = True Then
                'adiciona o checkbox correspondente na listbox de atributos
                While atributo < numdeatributos

                    'adiciona o checkbox correspondente na listbox de atributosse for do ipo 
                    If tabela.FieldType(atributo) = FieldTypeConstants.moLong Or tabela.FieldType(atributo) = FieldTypeConstants.moDouble Then

                        ListBoxFields.Items.Add(tabela.FieldName(atributo))
                    End If

                    atributo = atributo + 1
                End While
                ' In Dot mode a non-polygon layer leaves gbDot disabled, so OK is disabled too.
                If RadioButtonDot.Checked Then
                    ButtonOK.Enabled = gbDot.Enabled
                End If
            End If

            ' Selecting the first field fires ListBoxFields_SelectedIndexChanged, which sets the
            ' nudRanges bounds, the default dot value and the thematic name.
            If ListBoxFields.Items.Count > 0 Then
                ListBoxFields.SelectedItem = ListBoxFields.Items.Item(0)
            End If

            ' The start and end symbol controls are shown only for point layers.
            If camada.Symbol.SymbolType = SymbolTypeConstants.moPointSymbol Then
                Label7.Visible = True
                Label8.Visible = True
                nudSimboloInicial.Visible = True
                nudSimboloFinal.Visible = True
            Else
                Label7.Visible = False
                Label8.Visible = False
                nudSimboloInicial.Visible = False
                nudSimboloFinal.Visible = False
            End If
            If Not stat Is Nothing Then
                RadioButtonDot.Enabled = True
                RadioButtonRange.Enabled = True
                btStat.Enabled = True
                ' Caps the number of classes at 100: a count of 250 gives 100, and a count of 37
                ' gives 37.
                If stat.Count > 100 Then
                    nudRanges.Maximum = 100
                Else
                    nudRanges.Maximum = stat.Count

                End If
            Else
                ' With no numeric field only Unique remains. Checking it fires its handler, which
                ' runs this method once more; on that pass Unique is already checked, so no
                ' further event follows.
                RadioButtonDot.Enabled = False
                RadioButtonRange.Enabled = False
                btStat.Enabled = False
                RadioButtonUnique.Checked = True
                ' Collapses the statistics panel and resets the caption, since btStat_Click reads
                ' the panel state from that caption.
                Me.Width = 392
                btStat.Text = msg(7)
            End If
        Else
            ListBoxFields.Items.Clear()
            MsgBox(msg(8), MsgBoxStyle.Exclamation, msg(0))
        End If
    End Sub
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Nothing is stored unless a field is selected; otherwise msg(13) is shown and the form
        ' stays open.
        If ListBoxFields.SelectedIndices.Count > 0 Then
            ArquivoSelecionado = Arquivos(ComboBoxLayers.SelectedIndex)

            If TextBoxQueryName.Text = "" Then
                MsgBox(msg(9))
                Exit Sub
            End If
            ' Names longer than 100 characters are rejected.
            If TextBoxQueryName.Text.Length > 100 Then
                MsgBox(msg(10), MsgBoxStyle.Exclamation, msg(0))
                Exit Sub
            End If
            ThematicName = TextBoxQueryName.Text
            ' SelectedItem is the first selected field, which all three modes use.
            CampoSelecionado = ListBoxFields.SelectedItem
            If RadioButtonUnique.Checked = True Then
                Tipo = "UNIQUE"
                Dim camada As MapLayer = New MapLayer
                Dim rx As Recordset
                camada.File = Arquivos(ComboBoxLayers.SelectedIndex)
                Dim estrx As New MapObjectsLT2.Strings
                ' FeatureId > -1 matches every feature, so this walks the whole layer sorted by
                ' the field.
                rx = camada.SearchExpression("FeatureId > -1 order by " + CampoSelecionado)
                Me.Cursor = Cursors.WaitCursor
                If rx.Count > 0 Then
                    While Not rx.EOF
                        ' Each value is read as a string; the resulting count in estrx is what the
                        ' 300 limit is checked against.
                        estrx.Add(rx.Fields.Item(CampoSelecionado).ValueAsString)
                        rx.MoveNext()
                    End While
                    ' The wait cursor is reset before the limit check, because that check may
                    ' leave the method.
                    Me.Cursor = Cursors.Default
                    If estrx.Count > 300 Then
                        MsgBox(msg(11), MsgBoxStyle.Exclamation, msg(0))
                        Exit Sub
                    End If
                Else
                    ' An empty result is reported with msg(16) and the form stays open with ok
                    ' False.
                    MsgBox(msg(16), MsgBoxStyle.Exclamation, msg(0))
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

            ElseIf RadioButtonRange.Checked = True Then
                Dim camada As MapLayer = New MapLayer
                Dim rx As Recordset
                camada.File = Arquivos(ComboBoxLayers.SelectedIndex)
                rx = camada.SearchExpression("FeatureId > -1 order by " + CampoSelecionado)
                If rx.Count > 0 Then
                    Tipo = "RANGE"
                    ' A new renderer gets the field and the number of breaks from nudRanges, whose
                    ' bounds ListBoxFields_SelectedIndexChanged set.
                    range = New ClassBreaksRenderer
                    range.Field = CampoSelecionado

                    range.BreakCount = nudRanges.Value
                    Dim con1, con2 As System.Drawing.Color
                    con1 = pbCorInicial.BackColor
                    con2 = pbCorFinal.BackColor

                Else
                    MsgBox(msg(16), MsgBoxStyle.Exclamation, msg(0))
                    Exit Sub
                End If
            Else

                If RadioButtonDot.Checked Then
                    ' DotValue must parse as a number; otherwise the form beeps and stays open.
                    If Not IsNumeric(tbDotValue.Text) Then
                        Beep()
                        Exit Sub
                    End If
                    Tipo = "DOT"
                    dot = New DotDensityRenderer
                    dot.DotSize = nudDotSize.Value
                    dot.DotValue = tbDotValue.Text
                    dot.Field = CampoSelecionado
                    ' RGB packs the picture box colour into the integer colour that DotColor
                    ' takes.
                    dot.DotColor = RGB(pbDotColor.BackColor.R, pbDotColor.BackColor.G, pbDotColor.BackColor.B)

                Else
                    MsgBox(msg(12), MsgBoxStyle.Information, msg(0))
                    Exit Sub

                End If
            End If
            ' The only place ok becomes True, after every mode-specific check has passed.
            ok = True
            Me.Close()
        Else
            MsgBox(msg(13), MsgBoxStyle.Critical, msg(0))

        End If
    End Sub

    Private Sub RadioButtonUnique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUnique.CheckedChanged
        If RadioButtonUnique.Checked = True Then
            ' Skipped during Load (see pri1); later selections reload the field list with all
            ' fields.
            If Not pri1 Then
                atualizalistboxfields()
            End If
            gbDot.Visible = False
            gbRange.Visible = False
            ButtonOK.Enabled = True
        End If
    End Sub

    Private Sub RadioButtonRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRange.CheckedChanged

        If RadioButtonRange.Checked = True Then
            ' Reloading restricts the field list to numeric fields before the range settings are
            ' shown.
            atualizalistboxfields()
            gbDot.Visible = False
            gbRange.Visible = True
            ButtonOK.Enabled = True
        End If

    End Sub

    Private Sub RadioButtonDot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDot.CheckedChanged
        If RadioButtonDot.Checked = True Then
            atualizalistboxfields()
            gbDot.Visible = True
            gbRange.Visible = False
            ' OK is enabled only when the current layer is a polygon layer, which is what
            ' gbDot.Enabled records.
            If gbDot.Enabled = True Then
                ButtonOK.Enabled = True
            Else
                ButtonOK.Enabled = False
            End If
        End If
    End Sub

    Private Sub pbDotColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDotColor.Click
        ' The dialog opens on the current colour, and Cancel leaves the box unchanged; the next
        ' two handlers do the same for the range colours.
        cd.Color = pbDotColor.BackColor
        If cd.ShowDialog = DialogResult.OK Then
            pbDotColor.BackColor = cd.Color
        End If
    End Sub

    Private Sub pbCorInicial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCorInicial.Click
        cd.Color = pbCorInicial.BackColor
        If cd.ShowDialog = DialogResult.OK Then
            pbCorInicial.BackColor = cd.Color
        End If
    End Sub

    Private Sub pbCorFinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCorFinal.Click
        cd.Color = pbCorFinal.BackColor
        If cd.ShowDialog = DialogResult.OK Then
            pbCorFinal.BackColor = cd.Color
        End If
    End Sub


    Private Sub tbDotValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDotValue.KeyPress
        Dim key As Char = e.KeyChar

        ' Convert.ToInt16 on a Char gives its character code, which the filter below compares.
        Dim ke As Integer = Convert.ToInt16(key)
        ' Accepts only '.' (46), the digits (48 to 57), backspace (8) and Ctrl+V (22).
        ' Any other key beeps and is discarded.
        If (ke < 46 Or ke > 57 Or ke = 47) And ke <> 8 And ke <> 22 Then


            Beep()
            e.Handled = True
        End If
    End Sub

    Private Sub btStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStat.Click
        ' The caption holds the panel state: msg(7) means collapsed, so a click widens the form to
        ' 592 to show the statistics box, and any other caption collapses it to 392.
        If btStat.Text = msg(7) Then
            Me.Width = 592
            btStat.Text = msg(14)
        Else
            Me.Width = 392
            btStat.Text = msg(7)
        End If
    End Sub

    Private Sub cbFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFields.SelectedIndexChanged
        ' Recomputes the form-level stat from tema for the newly chosen numeric field and shows
        ' its count, max, mean, min, standard deviation and sum.
        stat = (tema.Records.CalculateStatistics(cbFields.SelectedItem))
        tbCount.Text = stat.Count
        tbMax.Text = stat.Max
        tbMean.Text = stat.Mean
        tbMin.Text = stat.Min
        tbStdDev.Text = stat.StdDev
        tbSum.Text = stat.Sum

    End Sub

    Private Sub ListBoxFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFields.SelectedIndexChanged
        Dim est As MapObjectsLT2.Strings
        Dim rs As Recordset
        est = New MapObjectsLT2.Strings
        rs = tema.Records
        Dim stat As Statistics
        ' This local stat shadows the form field, so the form's stat stays tied to cbFields.
        stat = tema.Records.CalculateStatistics(ListBoxFields.SelectedItem)
        If Not stat Is Nothing Then
            ' Default dot value is the range midpoint divided by 50; for example, min 10 and max
            ' 110 give (10 + 50) / 50 = 1.2.
            tbDotValue.Text = (((stat.Min + ((stat.Max - stat.Min) / 2)) / 50))
        End If

        ' Below 10000 records the values are gathered by walking the recordset, and their count
        ' caps the number of classes; larger layers go straight to 100.
        If rs.Count < 10000 Then
            While Not rs.EOF


                est.Add(rs.Fields.Item(ListBoxFields.SelectedItem).ValueAsString)


                rs.MoveNext()


            End While
            If est.Count > 100 Then
                nudRanges.Maximum = 100
            Else

                nudRanges.Maximum = est.Count
            End If

        Else
            nudRanges.Maximum = 100
        End If
        ' A maximum of 1 allows only one class, which a class-breaks thematic cannot use, so Range
        ' mode disables OK; otherwise the class count starts at 2.
        If nudRanges.Maximum = 1 Then
            nudRanges.Minimum = 1
            nudRanges.Value = 1
            If RadioButtonRange.Checked = True Then
                ButtonOK.Enabled = False
            Else
                ' OK stays enabled except in Dot mode on a non-polygon layer.
                ButtonOK.Enabled = gbDot.Enabled Or Not RadioButtonDot.Checked
            End If

        Else
            nudRanges.Minimum = 2
            nudRanges.Value = 2
            ButtonOK.Enabled = gbDot.Enabled Or Not RadioButtonDot.Checked
        End If
        stat = Nothing
        rs = Nothing
        est = Nothing
        ' Each field selection overwrites the thematic name with msg(15), the layer name and the
        ' field name.
        TextBoxQueryName.Text = msg(15) + ComboBoxLayers.Text + " " & ListBoxFields.SelectedItem


    End Sub
    ''' <summary>
    ''' English defaults used when no translation loads; msg(4) and msg(15) end in a space because
    ''' the layer name is appended to them.
    ''' </summary>
    Public Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = " (Disable)"
        msg(2) = " (Failed)"
        msg(3) = "The selected feature is not valid."
        msg(4) = "Thematic "
        msg(5) = "The selected layer is not valid."
        msg(6) = "The selected feature is not valid."
        msg(7) = "Statistics >>>"
        msg(8) = "The selected layer is not valid."
        msg(9) = "To complete this operation you have to insert a name in the Thematic Name field!"
        msg(10) = "The Thematic Name length is too large"
        msg(11) = "You have selected an attribute that exceeds the limit of 300 unique values. Please select another attribute."
        msg(12) = "Select Unique, Range or Dot Density."
        msg(13) = "To complete this operation you have to select a field in the Field List."
        msg(14) = "<<< Statistics"
        msg(15) = "Thematic "
        msg(16) = "It was not possible to execute the operation because the name of the selected field is invalid."
    End Sub

    Public Sub traduz()
        ' Traducao supplies rows of text, and column coluna(0) of each row is read; nothing
        ' changes unless it reports ok.
        Dim trad As New Traducao(26)
        With trad
            If .ok = True Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))
                ' A space is appended, as in the English default, because the layer name follows
                ' this text.
                msg(4) = .Linhas(4)(.coluna(0)) & " "
                msg(5) = .Linhas(5)(.coluna(0))
                msg(6) = .Linhas(6)(.coluna(0))
                msg(7) = .Linhas(7)(.coluna(0))
                msg(8) = .Linhas(8)(.coluna(0))
                msg(9) = .Linhas(9)(.coluna(0))
                msg(10) = .Linhas(10)(.coluna(0))
                msg(11) = .Linhas(11)(.coluna(0))
                msg(12) = .Linhas(12)(.coluna(0))
                msg(13) = .Linhas(13)(.coluna(0))
                msg(14) = .Linhas(14)(.coluna(0))
                msg(15) = .Linhas(15)(.coluna(0)) & " "

                ' **** botoes
                Me.ButtonOK.Text = .Linhas(16)(.coluna(0))
                Me.ButtonCancel.Text = .Linhas(17)(.coluna(0))

                '**** LABELS
                Me.Label1.Text = .Linhas(18)(.coluna(0))
                Me.Label3.Text = .Linhas(19)(.coluna(0))
                Me.Label2.Text = .Linhas(20)(.coluna(0))
                Me.RadioButtonDot.Text = .Linhas(21)(.coluna(0))
                Me.RadioButtonRange.Text = .Linhas(22)(.coluna(0))
                Me.RadioButtonUnique.Text = .Linhas(23)(.coluna(0))
                Me.Label9.Text = .Linhas(24)(.coluna(0))
                Me.cbClassification.Text = .Linhas(25)(.coluna(0))
                Me.Label7.Text = .Linhas(26)(.coluna(0))
                Me.Label5.Text = .Linhas(27)(.coluna(0))
                Me.Label4.Text = .Linhas(28)(.coluna(0))
                Me.Label10.Text = .Linhas(29)(.coluna(0))
                Me.Label12.Text = .Linhas(30)(.coluna(0))
                Me.Label13.Text = .Linhas(31)(.coluna(0))
                Me.btStat.Text = .Linhas(32)(.coluna(0))
                Me.GroupBox3.Text = .Linhas(33)(.coluna(0))
                Me.lbNumericFields.Text = .Linhas(34)(.coluna(0))
                Me.lbSum.Text = .Linhas(35)(.coluna(0))
                Me.lbStdDev.Text = .Linhas(36)(.coluna(0))
                Me.lbMin.Text = .Linhas(37)(.coluna(0))
                Me.lbMean.Text = .Linhas(38)(.coluna(0))
                Me.lbMax.Text = .Linhas(39)(.coluna(0))
                Me.lbCount.Text = .Linhas(40)(.coluna(0))

                Me.Label11.Text = .Linhas(41)(.coluna(0))

                'FORMULARIO
                Me.Text = .Linhas(42)(.coluna(0))


                Me.cbClassification.Items.Clear()
                ' The classification combo gets two entries, rows 25 and 43, with row 25 also
                ' being its displayed text.
                Me.cbClassification.Items.AddRange(New Object() {.Linhas(25)(.coluna(0)), .Linhas(43)(.coluna(0))})
                msg(16) = .Linhas(45)(.coluna(0))
            End If
        End With
        ' Releases the translation table once the texts are copied.
        trad = Nothing
    End Sub


    Private Sub tbDotValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDotValue.TextChanged

    End Sub
End Class
