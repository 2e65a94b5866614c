' Edits how one map layer's labels are drawn. On load, the form reads the layer's current
' LabelRenderer into its controls. OK and Apply both call aplicar, which builds a new
' LabelRenderer from the controls and assigns it back to the same layer. The layer is found
' through indice and indicedomomento, so the caller must set both before the form loads. Load and
' aplicar share the fonte field and the same anchor-to-alignment pairs, and rtbFont holds the
' preview font and colour that aplicar saves. The ok field tells the caller whether the dialog was
' closed with OK.
Imports MapObjectsLT2
Imports EvtaRa.mdlGlobal
Public Class frmEditLabel
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' traduz runs after InitializeComponent because it writes into the controls created there;
        ' if the translation table is not available, the designer texts stay.
        traduz()
        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' indice selects the map window in mdlGlobal.frmMapa and indicedomomento selects the ptema
    ''' entry inside it; Load, aplicar and btApply all index with these two values.
    ''' </summary>
    Public indice As Integer
    Public indicedomomento As Integer

#End Region
    ''' <summary>
    ''' Holds the Records of a second MapLayer opened on the layer's file, used here only to read
    ''' the field names.
    ''' </summary>
    Dim record As Recordset
    Dim tipodocampo As Short
    Public LabelsName, ArquivoSelecionado, CampoSelecionado As String
    ''' <summary>
    ''' Replaced by a fresh renderer on every aplicar call, then assigned to the layer.
    ''' </summary>
    Public labels As LabelRenderer
    ''' <summary>
    ''' The label font carried from Load through ButtonFont_Click to aplicar; the label colour is
    ''' not kept here but in rtbFont.ForeColor.
    ''' </summary>
    Dim fonte As stdole.StdFont
    ''' <summary>
    ''' Stays False unless the dialog is closed with ButtonOK, so Cancel and the window's close box
    ''' both leave it False.
    ''' </summary>
    Public ok As Boolean

    Private Sub frmEditLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ok = False
        Dim i As Integer = 0
        Dim MapDefLabel As LabelRenderer
        MapDefLabel = New LabelRenderer
        ' Opening a separate MapLayer on the same file gives the table description without
        ' touching the records of the layer shown on the map.
        Dim temap As New MapLayer
        temap.File = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.File
        ' The layer's current renderer supplies every initial control value below.
        MapDefLabel = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.Renderer
        Dim tded As TableDesc
        record = temap.Records
        tded = record.TableDesc

        Dim x As Integer
        x = tded.FieldCount
        Dim VarField As Integer

        ' Lists every field name in table order, index 0 up to FieldCount - 1.
        ListBoxFields.Items.Clear()
        While i < x
            Me.ListBoxFields.Items.Add(tded.FieldName(i))
            i = i + 1
        End While

        ' Selection is by value, so the renderer's field is highlighted only if its name matches a
        ' listed field exactly.
        ListBoxFields.SelectedItem = MapDefLabel.Field

        LabelNome.Text = mdlGlobal.frmMapa(indice).ptema(indicedomomento).NomeLegenda
        ' The symbol's font properties are copied into a new StdFont owned by the form, so
        ' ButtonFont_Click can change it without affecting the layer until aplicar runs.
        fonte = New stdole.StdFont
        fonte.Name = MapDefLabel.Symbol(0).Font.Name
        fonte.Size = MapDefLabel.Symbol(0).Font.Size
        fonte.Bold = MapDefLabel.Symbol(0).Font.Bold
        fonte.Italic = MapDefLabel.Symbol(0).Font.Italic
        fonte.Underline = MapDefLabel.Symbol(0).Font.Underline
        fonte.Strikethrough = MapDefLabel.Symbol(0).Font.Strikethrough
        rtbFont.Text = fonte.Name
        ' The preview font comes from the .NET Font that aplicar stored in pfoonte, while the
        ' shown text is the symbol font's name.
        rtbFont.Font = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pfoonte

        Dim Ink As Integer
        Dim Colorrr As Color
        ' The symbol colour is an OLE colour with red in the low byte, so for example 255 converts
        ' to pure red.
        Ink = CInt(MapDefLabel.Symbol(0).Color)
        Colorrr = ColorTranslator.FromOle(Ink)
        rtbFont.ForeColor = Colorrr

        CheckBoxAllow.Checked = MapDefLabel.AllowDuplicates


        ' A height above zero means the label is scale dependent with that height; otherwise the
        ' size box is disabled, and aplicar writes 0 whatever value it shows.
        If MapDefLabel.Symbol(0).Height > 0 Then
            CheckBoxScaleDependent.Checked = True
            Me.nudSize.Value = CDec(MapDefLabel.Symbol(0).Height)
            Me.nudSize.Enabled = True

        Else
            CheckBoxScaleDependent.Checked = False
            nudSize.Value = 0.0001D
            Me.nudSize.Enabled = False

        End If

        ' Flip and spline options apply only to line layers. For other layers they are hidden, but
        ' aplicar still writes their Checked states.
        If mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.Symbol.SymbolType = SymbolTypeConstants.moLineSymbol Then
            Me.CheckBoxFlip.Visible = True
            Me.CheckBoxSplined.Visible = True

            CheckBoxFlip.Checked = MapDefLabel.Flip
            CheckBoxSplined.Checked = MapDefLabel.SplinedText

            ' Splined text follows the line, so a fixed rotation does not apply; this matches
            ' CheckBoxSplined_CheckedChanged.
            If CheckBoxSplined.Checked Then
                Me.TrackBar1.Enabled = False
                Me.TextBoxRotation.Enabled = False
            End If
        Else
            Me.CheckBoxFlip.Visible = False
            Me.CheckBoxSplined.Visible = False
        End If

        ' Each button names where the label sits around its point, so the label is aligned on
        ' the opposite side: Top Left is right and bottom alignment. The same pairs are used in
        ' aplicar, so both places must change together. If no pair matches, no anchor is checked
        ' and aplicar leaves the alignment unset.
        If MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom Then
            Me.RadioButtonTopLeft.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom Then
            Me.RadioButtonTopCenter.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom Then
            Me.RadioButtonTopRight.Checked = True

        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter Then
            Me.RadioButtonCenterLeft.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter Then
            Me.RadioButtonCenterCenter.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter Then
            Me.RadioButtonCenterRight.Checked = True

        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop Then
            Me.RadioButtonBottomLeft.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop Then
            Me.RadioButtonBottomCenter.Checked = True
        ElseIf MapDefLabel.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft And MapDefLabel.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop Then
            Me.RadioButtonBottomRight.Checked = True
        End If

        ' Rotation reaches the track bar through the text box; CInt rounds, so 45.6 becomes 46,
        ' and a value outside the track bar's Minimum..Maximum raises an exception here.
        TextBoxRotation.Text = CStr(MapDefLabel.Symbol(0).Rotation)
        TrackBar1.Value = CInt(TextBoxRotation.Text)

    End Sub


    ''' <summary>
    ''' Closing does not undo an earlier Apply, because aplicar has already assigned the renderer to
    ''' the layer.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ok = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike btApply_Click, this does not call CtlRefresh before closing.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        aplicar()
        ok = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The sync is one way: typing in TextBoxRotation does not move the track bar, and aplicar
    ''' reads the text box, so the text is what gets saved.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        TextBoxRotation.Text = CStr(TrackBar1.Value)
    End Sub

    ''' <summary>
    ''' The checked anchor is shown red and the others blue; checking one radio unchecks the
    ''' previous one, whose own handler turns it blue again.
    ''' </summary>
    Private Sub RadioButtonTopLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopLeft.CheckedChanged
        If RadioButtonTopLeft.Checked Then
            RadioButtonTopLeft.BackColor = Color.Red
        Else
            RadioButtonTopLeft.BackColor = Color.Blue
        End If
    End Sub

    Private Sub RadioButtonTopCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopCenter.CheckedChanged
        If RadioButtonTopCenter.Checked Then
            RadioButtonTopCenter.BackColor = Color.Red
        Else
            RadioButtonTopCenter.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonTopRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTopRight.CheckedChanged
        If RadioButtonTopRight.Checked Then
            RadioButtonTopRight.BackColor = Color.Red
        Else
            RadioButtonTopRight.BackColor = Color.Blue
        End If
    End Sub

    Private Sub RadioButtonCenterLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterLeft.CheckedChanged
        If RadioButtonCenterLeft.Checked Then
            RadioButtonCenterLeft.BackColor = Color.Red
        Else
            RadioButtonCenterLeft.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonCenterCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterCenter.CheckedChanged
        If RadioButtonCenterCenter.Checked Then
            RadioButtonCenterCenter.BackColor = Color.Red
        Else
            RadioButtonCenterCenter.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonCenterRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCenterRight.CheckedChanged
        If RadioButtonCenterRight.Checked Then
            RadioButtonCenterRight.BackColor = Color.Red
        Else
            RadioButtonCenterRight.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonBottomLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomLeft.CheckedChanged
        If RadioButtonBottomLeft.Checked Then
            RadioButtonBottomLeft.BackColor = Color.Red
        Else
            RadioButtonBottomLeft.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonBottomCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomCenter.CheckedChanged
        If RadioButtonBottomCenter.Checked Then
            RadioButtonBottomCenter.BackColor = Color.Red
        Else
            RadioButtonBottomCenter.BackColor = Color.Blue
        End If

    End Sub

    Private Sub RadioButtonBottomRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBottomRight.CheckedChanged
        If RadioButtonBottomRight.Checked Then
            RadioButtonBottomRight.BackColor = Color.Red
        Else
            RadioButtonBottomRight.BackColor = Color.Blue
        End If
    End Sub


    ''' <summary>
    ''' aplicar reads nudSize only while this box is checked.
    ''' </summary>
    Private Sub CheckBoxScaleDependent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxScaleDependent.CheckedChanged
        If CheckBoxScaleDependent.Checked Then
            nudSize.Enabled = True
        Else
            nudSize.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the current preview. On OK, the preview takes the new font and colour,
    ''' and fonte copies each font property, converting Strikeout to Strikethrough.
    ''' </summary>
    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        Me.FontDialog1.Color = Me.rtbFont.ForeColor
        Me.FontDialog1.Font = Me.rtbFont.Font
        If Me.FontDialog1.ShowDialog = DialogResult.OK Then
            Me.rtbFont.ForeColor = Me.FontDialog1.Color
            Me.rtbFont.Font = Me.FontDialog1.Font
            rtbFont.Text = FontDialog1.Font.Name
            Me.fonte.Bold = Me.FontDialog1.Font.Bold
            fonte.Italic = Me.FontDialog1.Font.Italic
            fonte.Size = CDec(Me.FontDialog1.Font.Size)
            fonte.Name = Me.FontDialog1.Font.Name
            fonte.Strikethrough = Me.FontDialog1.Font.Strikeout
            fonte.Underline = Me.FontDialog1.Font.Underline
        End If
    End Sub

    Private Sub CheckBoxSplined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSplined.CheckedChanged
        If CheckBoxSplined.Checked Then
            Me.TextBoxRotation.Enabled = False
            Me.TrackBar1.Enabled = False
        Else
            Me.TextBoxRotation.Enabled = True
            Me.TrackBar1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a brand-new renderer each time, so any setting not written below keeps the
    ''' LabelRenderer default; DrawBackground is always False.
    ''' </summary>
    Sub aplicar()
        Me.CampoSelecionado = CStr(Me.ListBoxFields.SelectedItem)

        labels = New LabelRenderer

        labels.Symbol(0).Font = fonte

        Dim CorFonte As Color
        CorFonte = Me.rtbFont.ForeColor
        ' RGB puts red in the low byte, so R=255, G=128, B=0 gives 33023, the same OLE order that
        ' Load reads back with FromOle.
        labels.Symbol(0).Color = Convert.ToUInt32(RGB(CorFonte.R, CorFonte.G, CorFonte.B))
        ' Height 0 marks the label as not scale dependent, which is the same test Load uses.
        If CheckBoxScaleDependent.Checked Then
            labels.Symbol(0).Height = CDbl(Me.nudSize.Value)
        Else
            labels.Symbol(0).Height = 0
        End If
        ' Non-numeric rotation text throws here, before the new renderer reaches the layer.
        labels.Symbol(0).Rotation = CDbl(Me.TextBoxRotation.Text)

        ' Uses the same anchor pairs as Load; if no anchor is checked, both alignments keep the
        ' new renderer's defaults.
        If RadioButtonTopLeft.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
        ElseIf RadioButtonTopCenter.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
        ElseIf RadioButtonTopRight.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignBottom
        ElseIf RadioButtonCenterLeft.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
        ElseIf RadioButtonCenterCenter.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
        ElseIf RadioButtonCenterRight.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignCenter
        ElseIf RadioButtonBottomLeft.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignRight
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
        ElseIf RadioButtonBottomCenter.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignCenter
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
        ElseIf RadioButtonBottomRight.Checked Then
            labels.Symbol(0).HorizontalAlignment = AlignmentConstants.moAlignLeft
            labels.Symbol(0).VerticalAlignment = AlignmentConstants.moAlignTop
        End If
        labels.AllowDuplicates = CheckBoxAllow.Checked
        labels.Flip = CheckBoxFlip.Checked
        labels.SplinedText = CheckBoxSplined.Checked
        labels.DrawBackground = False

        ' The field is stored by name, exactly as listed from the table description in Load.
        labels.Field = Me.CampoSelecionado

        ' The new renderer is drawn the next time the map refreshes; pfoonte keeps the .NET Font
        ' so the next Load can restore the preview.
        mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.Renderer = labels
        mdlGlobal.frmMapa(indice).ptema(indicedomomento).pfoonte = rtbFont.Font

        ' Flags the project as changed and lets the map window enable saving.
        mdlGlobal.Arquivo.salvarsimnao = True
        mdlGlobal.frmMapa(indice).habilitaSalvar()

    End Sub

    ''' <summary>
    ''' Apply is aplicar plus an immediate map redraw; the form stays open and ok is not changed.
    ''' </summary>
    Private Sub btApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btApply.Click
        aplicar()

        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()

    End Sub

    ''' <summary>
    ''' Fills the control texts from translation table 9, reading each row at the column given by
    ''' coluna(0); row 5 is not read here.
    ''' </summary>
    Sub traduz()
        Dim d As New Traducao(9)
        With d
            If .ok Then
                Me.Label6.Text = CStr(.Linhas(0)(.coluna(0)))
                Me.Label5.Text = CStr(.Linhas(1I)(.coluna(0I)))
                Me.Label8.Text = CStr(.Linhas(2I)(.coluna(0I)))
                Me.CheckBoxScaleDependent.Text = CStr(.Linhas(3I)(.coluna(0I)))
                Me.Label7.Text = CStr(.Linhas(4I)(.coluna(0I)))
                Me.Label4.Text = CStr(.Linhas(6I)(.coluna(0I)))

                Me.CheckBoxFlip.Text = CStr(.Linhas(7I)(.coluna(0I)))
                Me.CheckBoxSplined.Text = CStr(.Linhas(8I)(.coluna(0I)))
                Me.CheckBoxAllow.Text = CStr(.Linhas(9)(.coluna(0)))
                Me.ButtonCancel.Text = CStr(.Linhas(10)(.coluna(0)))
                Me.ButtonOK.Text = CStr(.Linhas(11)(.coluna(0)))
                Me.btApply.Text = CStr(.Linhas(12)(.coluna(0)))

                Me.Text = CStr(.Linhas(13)(.coluna(0)))

            End If
        End With

        d = Nothing
    End Sub
End Class
