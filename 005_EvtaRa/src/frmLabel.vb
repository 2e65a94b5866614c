' A Windows Forms dialog that builds a MapObjectsLT2 LabelRenderer, which labels one attribute
' field of a shapefile layer. On load it lists the connections held in mdlGlobal and the .shp
' files in the first connection's folder. Files that are not valid, or that fail to open, are
' marked with a suffix. It then lists the fields of the first layer, and changing the connection
' or the layer refills these lists. Arquivos holds file paths in the same order as the
' ComboBoxLayers items, so a selected index in the combo is used directly to index into Arquivos.
' Only a validated OK click fills the public result fields and sets ok to True before closing.
Imports MapObjectsLT2
Imports stdole

Public Class frmLabel
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the selected layer in ComboBoxLayers, which is also its index into Arquivos.
    ''' </summary>
    Public indice As Integer
    ''' <summary>
    ''' Full .shp paths of the current connection's folder, one per ComboBoxLayers item and in the
    ''' same order, including invalid files.
    ''' </summary>
    Private Arquivos() As String
    Private Arquivoss() As String
    ''' <summary>
    ''' Recordset of the layer whose fields are listed; only its TableDesc is read.
    ''' </summary>
    Dim record As MapObjectsLT2.Recordset
    Dim tipodocampo As Short
    Public LabelsName As String
    Public ArquivoSelecionado As String
    Public CampoSelecionado As String
    Public labels As MapObjectsLT2.LabelRenderer
    Public foonte As System.Drawing.Font
    ''' <summary>
    ''' COM font handed to the label symbol; set to Arial 8 in the Load handler when the first layer
    ''' is valid, or created by ButtonFont_Click.
    ''' </summary>
    Dim fonte As stdole.StdFont
    ''' <summary>
    ''' True only after ButtonOK_Click passes its checks and fills labels, LabelsName,
    ''' ArquivoSelecionado, CampoSelecionado and foonte.
    ''' </summary>
    Public ok As Boolean
    ''' <summary>
    ''' Thirteen UI strings (0 to 12), first given English defaults and then possibly replaced by
    ''' translated text.
    ''' </summary>
    Public msg(12) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        iniciaMensagens()
        ' traduz must follow InitializeComponent because it writes control captions, and must
        ' follow iniciaMensagens so the defaults remain when no translation is available.
        traduz()
    End Sub

    Private Sub frmTematico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ok = False
        Dim layer As String
        Dim numeroconexao, i As Integer
        ' Connection names are added in pconexao order, so index i in ComboBoxConection matches
        ' pconexao(i).
        numeroconexao = mdlGlobal.contaconexao
        ComboBoxConection.Items.Clear()
        i = 0
        While i < numeroconexao
            ComboBoxConection.Items.Add(mdlGlobal.pconexao(i).Name)
            i = i + 1
        End While
        ' Setting Text to the first item's text selects that item.
        ComboBoxConection.Text = ComboBoxConection.Items(0)
        ' The layer list always starts from connection 0, matching the connection selected just
        ' above.
        Arquivos = System.IO.Directory.GetFiles(mdlGlobal.pconexao(0).Path, "*.shp")
        If Not IsNothing(Arquivos) AndAlso Arquivos.Length > 0 Then
            ComboBoxLayers.Items.Clear()
            ' Every file gets exactly one combo entry, valid or not, which keeps combo indices
            ' aligned with Arquivos.
            For Each caminho As String In Arquivos
                Dim camada As New MapLayer
                ' The name is taken before the Try so the Catch branch still has a name to show
                ' with the failure suffix.
                layer = System.IO.Path.GetFileNameWithoutExtension(caminho)
                Try
                    camada.File = caminho
                    layer = System.IO.Path.GetFileNameWithoutExtension(caminho)
                    If camada.Valid = True Then
                        ComboBoxLayers.Items.Add(layer)
                    Else
                        ComboBoxLayers.Items.Add(layer & msg(1))
                    End If
                Catch ex As Exception
                    ComboBoxLayers.Items.Add(layer & msg(2))
                End Try
            Next
            ' Selecting the first entry makes SelectedIndex 0, and that index then picks the
            ' matching path from Arquivos.
            ComboBoxLayers.Text = ComboBoxLayers.Items(0)
            indice = ComboBoxLayers.SelectedIndex
            Dim local As String = Arquivos.GetValue(indice)
            Dim pLayer As New MapLayer
            ' If the first layer cannot be opened, the dialog shows an error and stops, leaving
            ' the field list empty and fonte unset.
            Try
                pLayer.File = local
            Catch ex As Exception
                MsgBox(msg(3), MsgBoxStyle.Critical, msg(0))
                Exit Sub
            End Try

            If pLayer.Valid = True Then
                record = pLayer.Records()
                Dim ua As String
                Dim tabeladesc As MapObjectsLT2.TableDesc
                tabeladesc = record.TableDesc
                Dim i1, j1 As Integer
                i1 = 0
                ' Field names are listed in TableDesc order, so a ListBox index equals the field's
                ' position.
                j1 = tabeladesc.FieldCount
                ListBoxFields.Items.Clear()
                While i1 < j1
                    ListBoxFields.Items.Add(tabeladesc.FieldName(i1))
                    i1 = i1 + 1
                End While
                ' The first field is preselected so OK can succeed without the user picking a
                ' field.
                ListBoxFields.SelectedIndex = 0
                TextBoxQueryName.Text = msg(4)
                fonte = New StdFont
                fonte.Name = "Arial"
                fonte.Size = 8
                rtbFont.Text = fonte.Name
                RadioButtonTopRight.Checked = True
                CheckBoxSplined.Checked = True
                TrackBar1.Enabled = True
                TextBoxRotation.Enabled = True
                ' This replaces the name set a few lines up; for example, msg(5) "Label " and a
                ' layer "rivers" give "Label rivers".
                TextBoxQueryName.Text = msg(5) & ComboBoxLayers.Text
            Else
                MsgBox(msg(6), MsgBoxStyle.Critical, msg(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Arquivos and the layer list for the chosen connection's folder, using the same
    ''' validity suffixes as the Load handler.
    ''' </summary>
    Private Sub ComboBoxConection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxConection.SelectedIndexChanged

        Dim i As Integer
        i = ComboBoxConection.SelectedIndex
        Dim layer As String
        Arquivos = System.IO.Directory.GetFiles(mdlGlobal.pconexao(i).Path, "*.shp")
        ' Unlike the Load handler, this does not check the length, so an empty folder still clears
        ' the layer list.
        If Not IsNothing(Arquivos) Then
            ComboBoxLayers.Items.Clear()
            For Each caminho As String In Arquivos
                Dim camada As New MapLayer
                layer = System.IO.Path.GetFileNameWithoutExtension(caminho)
                Try
                    camada.File = caminho
                    layer = System.IO.Path.GetFileNameWithoutExtension(caminho)
                    If camada.Valid = True Then
                        ComboBoxLayers.Items.Add(layer)
                    Else
                        ComboBoxLayers.Items.Add(layer & msg(1))
                    End If
                Catch ex As Exception
                    ComboBoxLayers.Items.Add(layer & msg(2))
                End Try
            Next
            ' With no shapefiles, the layer combo stays empty and nothing is selected.
            If ComboBoxLayers.Items.Count > 0 Then
                ComboBoxLayers.Text = ComboBoxLayers.Items(0)
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ok = False
        Me.Close()
    End Sub

    Private Sub ComboBoxLayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLayers.SelectedIndexChanged
        atualizalistboxfields()
    End Sub

    ''' <summary>
    ''' Reopens the layer at the selected index, adjusts the line-only options and rotation
    ''' controls, refills the field list and resets the label name.
    ''' </summary>
    Public Sub atualizalistboxfields()
        Dim ua As String
        indice = ComboBoxLayers.SelectedIndex
        Dim local As String = Arquivos.GetValue(indice)
        Dim pLayer As New MapLayer
        Try
            ' Opening failures clear the field list so no stale fields from the previous layer
            ' remain.
            pLayer.File = local
        Catch ex As Exception
            ListBoxFields.Items.Clear()
            MsgBox(msg(7), MsgBoxStyle.Critical, msg(0))
            Exit Sub
        End Try
        If pLayer.Valid = True Then
            record = pLayer.Records
            ' Spline and flip options only apply to line layers, so they are hidden for other
            ' symbol types.
            If pLayer.Symbol.SymbolType = MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                CheckBoxSplined.Visible = True
                CheckBoxFlip.Visible = True
            Else
                CheckBoxSplined.Visible = False
                CheckBoxFlip.Visible = False
            End If
            Dim tabeladesc As MapObjectsLT2.TableDesc
            tabeladesc = record.TableDesc
            Dim i1, j1 As Integer
            i1 = 0
            j1 = tabeladesc.FieldCount
            ListBoxFields.Items.Clear()
            While i1 < j1
                ListBoxFields.Items.Add(tabeladesc.FieldName(i1))
                i1 = i1 + 1
            End While
            ListBoxFields.SelectedIndex = 0
            ' Rotation is editable unless splined text is both offered and checked, which is the
            ' same rule CheckBoxSplined_CheckedChanged applies.
            If CheckBoxSplined.Visible = False Then
                TextBoxRotation.Enabled = True
                TrackBar1.Enabled = True
            Else
                If CheckBoxSplined.Checked = True Then
                    TextBoxRotation.Enabled = False
                    TrackBar1.Enabled = False
                Else
                    TextBoxRotation.Enabled = True
                    TrackBar1.Enabled = True
                End If
            End If
            ' Any name the user typed is replaced. Only valid layers reach this line, so the layer
            ' text carries no suffix; for example, "Label rivers".
            TextBoxQueryName.Text = msg(8) & ComboBoxLayers.Text
        Else
            ListBoxFields.Items.Clear()
            MsgBox(msg(9), MsgBoxStyle.Critical, msg(0))
        End If
    End Sub

    ''' <summary>
    ''' Validates the field selection and name, then builds the renderer from the form's controls
    ''' and closes with ok set to True.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ListBoxFields.SelectedIndices.Count > 0 Then
            ' Because Arquivos and the combo items are index-aligned, this is the path of the
            ' chosen layer.
            ArquivoSelecionado = Arquivos.GetValue(Me.ComboBoxLayers.SelectedIndex)
            ' The label name must be 1 to 100 characters; failing either check keeps the dialog
            ' open with ok unchanged.
            If TextBoxQueryName.Text = "" Then
                MsgBox(msg(10))
                Exit Sub
            ElseIf TextBoxQueryName.Text.Length > 100 Then
                MsgBox(msg(11))
                Exit Sub
            End If
            LabelsName = TextBoxQueryName.Text
            CampoSelecionado = ListBoxFields.SelectedItem
            ' A new renderer is created on every successful OK, so earlier results are replaced,
            ' not modified.
            labels = New LabelRenderer
            ' fonte is created in the Load handler only when the first layer is valid, or by
            ' ButtonFont_Click if still missing. ButtonFont_Click changes that same object.
            labels.Symbol(0).Font = fonte
            Dim cor As System.Drawing.Color
            cor = rtbFont.ForeColor
            ' VB's RGB packs R + G*256 + B*65536; for example, pure red (255, 0, 0) gives 255, and
            ' pure blue gives 16711680.
            labels.Symbol(0).Color = System.Convert.ToUInt32(RGB(cor.R, cor.G, cor.B))
            ' A height is only given when the scale-dependent box is ticked, which is also the
            ' only time nudSize is enabled; otherwise Height is 0.
            If CheckBoxScaleDependent.Checked = True Then
                labels.Symbol(0).Height = nudSize.Value
            Else
                labels.Symbol(0).Height = 0
            End If
            ' The text comes from TextBoxRotation, which TrackBar1_Scroll keeps in step with the
            ' slider.
            labels.Symbol(0).Rotation = TextBoxRotation.Text
            ' Each of the nine position buttons maps to one horizontal and one vertical alignment;
            ' if none is checked, the renderer keeps its own alignment values.
            If RadioButtonTopLeft.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
            ElseIf RadioButtonTopCenter.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
            ElseIf RadioButtonTopRight.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
            ElseIf RadioButtonCenterLeft.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
            ElseIf RadioButtonCenterCenter.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
            ElseIf RadioButtonCenterRight.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
            ElseIf RadioButtonBottomLeft.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
            ElseIf RadioButtonBottomCenter.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
            ElseIf RadioButtonBottomRight.Checked Then
                labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
                labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
            End If
            labels.AllowDuplicates = CheckBoxAllow.Checked
            ' These checkboxes are read even when hidden for non-line layers, so their last
            ' checked state is passed on.
            labels.Flip = CheckBoxFlip.Checked
            labels.SplinedText = CheckBoxSplined.Checked
            labels.DrawBackground = False
            labels.Field = CampoSelecionado
            ' foonte is the .NET preview font, separate from the COM font fonte given to the
            ' symbol.
            foonte = rtbFont.Font
            ok = True
            Me.Close()
        Else
            MsgBox(msg(12), MsgBoxStyle.Critical, msg(0))
        End If
    End Sub

    ''' <summary>
    ''' Copies the slider value into the rotation text box, which is the value ButtonOK_Click reads.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        TextBoxRotation.Text = TrackBar1.Value
    End Sub

    ''' <summary>
    ''' Each position radio button colours itself red when checked and blue when cleared; the eight
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub RadioButtonTopLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopLeft.CheckedChanged
        If RadioButtonTopLeft.Checked Then
            RadioButtonTopLeft.BackColor = Drawing.Color.Red
        Else
            RadioButtonTopLeft.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonTopCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopCenter.CheckedChanged
        If RadioButtonTopCenter.Checked Then
            RadioButtonTopCenter.BackColor = Drawing.Color.Red
        Else
            RadioButtonTopCenter.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonTopRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopRight.CheckedChanged
        If RadioButtonTopRight.Checked Then
            RadioButtonTopRight.BackColor = Drawing.Color.Red
        Else
            RadioButtonTopRight.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonCenterLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterLeft.CheckedChanged
        If RadioButtonCenterLeft.Checked Then
            RadioButtonCenterLeft.BackColor = Drawing.Color.Red
        Else
            RadioButtonCenterLeft.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonCenterCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterCenter.CheckedChanged
        If RadioButtonCenterCenter.Checked Then
            RadioButtonCenterCenter.BackColor = Drawing.Color.Red
        Else
            RadioButtonCenterCenter.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonCenterRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterRight.CheckedChanged
        If RadioButtonCenterRight.Checked Then
            RadioButtonCenterRight.BackColor = Drawing.Color.Red
        Else
            RadioButtonCenterRight.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonBottomLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomLeft.CheckedChanged
        If RadioButtonBottomLeft.Checked Then
            RadioButtonBottomLeft.BackColor = Drawing.Color.Red
        Else
            RadioButtonBottomLeft.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonBottomCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomCenter.CheckedChanged
        If RadioButtonBottomCenter.Checked Then
            RadioButtonBottomCenter.BackColor = Drawing.Color.Red
        Else
            RadioButtonBottomCenter.BackColor = Drawing.Color.Blue
        End If
    End Sub

    Private Sub RadioButtonBottomRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomRight.CheckedChanged
        If RadioButtonBottomRight.Checked Then
            RadioButtonBottomRight.BackColor = Drawing.Color.Red
        Else
            RadioButtonBottomRight.BackColor = Drawing.Color.Blue
        End If
    End Sub

    ''' <summary>
    ''' The size box is enabled only when labels are scale dependent, matching ButtonOK_Click, which
    ''' reads nudSize only in that case.
    ''' </summary>
    Private Sub CheckBoxScaleDependent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxScaleDependent.CheckedChanged
        If CheckBoxScaleDependent.Checked Then
            nudSize.Enabled = True
        Else
            nudSize.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the preview's current font and colour. Only an OK result changes the
    ''' preview text box, whose ForeColor later becomes the symbol colour, and fonte, which is
    ''' created here if the Load handler did not create it.
    ''' </summary>
    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        FontDialog1.Color = rtbFont.ForeColor
        FontDialog1.Font = rtbFont.Font
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbFont.ForeColor = FontDialog1.Color
            rtbFont.Font = FontDialog1.Font
            rtbFont.Text = FontDialog1.Font.Name
            If fonte Is Nothing Then fonte = New StdFont
            fonte.Bold = FontDialog1.Font.Bold
            fonte.Italic = FontDialog1.Font.Italic
            fonte.Size = FontDialog1.Font.Size
            fonte.Name = FontDialog1.Font.Name
            fonte.Strikethrough = FontDialog1.Font.Strikeout
            fonte.Underline = FontDialog1.Font.Underline
        End If
    End Sub

    ''' <summary>
    ''' Splined text follows the line shape, so manual rotation is disabled while it is checked.
    ''' </summary>
    Private Sub CheckBoxSplined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSplined.CheckedChanged
        If CheckBoxSplined.Checked = True Then
            TextBoxRotation.Enabled = False
            TrackBar1.Enabled = False
        Else
            TextBoxRotation.Enabled = True
            TrackBar1.Enabled = True
        End If
    End Sub

    Public Sub iniciaMensagens()
        msg(0) = "Error"
        ' The suffixes in 1 and 2 start with a space, and the prefixes in 5 and 8 end with one,
        ' because they are joined directly to layer names.
        msg(1) = " (Disable)"
        msg(2) = " (Failed)"
        msg(3) = "The feature is not valid"
        msg(4) = "Label"
        msg(5) = "Label "
        msg(6) = "The feature is not valid"
        msg(7) = "The feature is not valid"
        msg(8) = "Label "
        msg(9) = "The feature is not valid"
        msg(10) = "To complete this operation you have to insert a name in the Label Name field!"
        msg(11) = "The Label Name length is too large"
        msg(12) = "There is no field selected in the Fields list."
    End Sub

    ''' <summary>
    ''' Replaces the defaults only when the translator reports ok. Rows 0 to 12 fill msg, and later
    ''' rows give control captions and the form title, all read from column coluna(0).
    ''' </summary>
    Public Sub traduz()
        Dim tradutor As New Traducao(14)
        With tradutor
            If .ok Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))
                msg(4) = .Linhas(4)(.coluna(0))
                ' A space is appended so the translated prefix stays separate from the layer name,
                ' as in the English default.
                msg(5) = .Linhas(5)(.coluna(0)) & " "
                msg(6) = .Linhas(6)(.coluna(0))
                msg(7) = .Linhas(7)(.coluna(0))
                msg(8) = .Linhas(8)(.coluna(0)) & " "
                msg(9) = .Linhas(9)(.coluna(0))
                msg(10) = .Linhas(10)(.coluna(0))
                msg(11) = .Linhas(11)(.coluna(0))
                msg(12) = .Linhas(12)(.coluna(0))
                ButtonOK.Text = .Linhas(13)(.coluna(0))
                ButtonCancel.Text = .Linhas(14)(.coluna(0))
                Label1.Text = .Linhas(15)(.coluna(0))
                Label3.Text = .Linhas(16)(.coluna(0))
                Label2.Text = .Linhas(17)(.coluna(0))
                Label6.Text = .Linhas(18)(.coluna(0))
                Label5.Text = .Linhas(19)(.coluna(0))
                Label8.Text = .Linhas(20)(.coluna(0))
                CheckBoxScaleDependent.Text = .Linhas(21)(.coluna(0))
                Label7.Text = .Linhas(22)(.coluna(0))
                Label4.Text = .Linhas(24)(.coluna(0))
                CheckBoxFlip.Text = .Linhas(25)(.coluna(0))
                CheckBoxSplined.Text = .Linhas(26)(.coluna(0))
                CheckBoxAllow.Text = .Linhas(27)(.coluna(0))
                Me.Text = .Linhas(28)(.coluna(0))
            End If
        End With
        tradutor = Nothing
    End Sub
End Class
