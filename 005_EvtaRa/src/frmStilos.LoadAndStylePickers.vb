' Edits one shared symbol object, simbolo, from a styling form by turning clicks and typed values
' into its Style, Color, OutlineColor, Size and Outline properties. Line, fill and marker styles
' each use a button that opens a drop-down panel of swatches. Hovering frames a swatch through
' desabilitar, and clicking stores the swatch's image index on the button and copies it into
' simbolo.Style. Colour swatches go through ColorDialog1, and simbolo receives the new colour only
' in the BackColorChanged handlers, which the pri1 to pri4 flags can skip once. On load, the form
' shows or locks controls according to which group box, area or point, is visible.
Imports MapObjectsLT2

Partial Public Class frmStilos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only adjusts controls and sets no symbol property. The mode comes from gbArea and gbPoint
    ''' visibility, so those must already be set when the form loads. gbArea is tested first, and a
    ''' form showing neither group is left as designed.
    ''' </summary>
    Private Sub frmStilos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Visualizar Stilo
        If gbArea.Visible Then
            ' The area outline colour and width controls show only while cbOutline is ticked, and
            ' cbOutline_CheckedChanged keeps them in step after load.
            If cbOutline.Checked = True Then
                'MODO AREA()()()()()
                Label4.Visible = True
                PictureBox3.Visible = True
                PictureBoxcolorarea.Visible = True
                Label5.Visible = True
                nudWeightArea.Visible = True
            Else
                Label4.Visible = False
                PictureBox3.Visible = False
                PictureBoxcolorarea.Visible = False
                Label5.Visible = False
                nudWeightArea.Visible = False
            End If
        ElseIf gbPoint.Visible Then
            'MODO PONTO()()()()()
            carregarfontes()
            ' Cross and TrueType markers take no outline here, so the box is cleared and locked, as
            ' in Panelsp4_Click and Panelsp5_Click.
            If simbolo.Style = MarkerStyleConstants.moTrueTypeMarker Or simbolo.Style = MarkerStyleConstants.moCrossMarker Then
                cbOutlinePoint.Checked = False
                cbOutlinePoint.Enabled = False
            End If
            ' Font, character and rotation apply only to TrueType markers, so every other point
            ' style opens with them locked.
            If Not simbolo.Style = MarkerStyleConstants.moTrueTypeMarker Then
                cbFontes.Enabled = False
                cbCaracter.Enabled = False
                tbRotation.Enabled = False
            End If
            ' cbOutlinePoint may have just been cleared above, so a cross or TrueType marker
            ' always opens with the outline colour controls hidden. Other markers follow the box's
            ' designed state.
            If cbOutlinePoint.Checked = True Then
                Label14.Visible = True
                PictureBox5.Visible = True
                PictureBoxoutlinecolorpoint.Visible = True
            Else
                Label14.Visible = False
                PictureBox5.Visible = False
                PictureBoxoutlinecolorpoint.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes the border from all eighteen swatch panels of the three pickers: five line, eight
    ''' fill and five marker. Every highlight then starts from a blank state, so at most one swatch
    ''' is framed at a time.
    ''' </summary>
    Private Sub desabilitar()
        Panelln1.BorderStyle = BorderStyle.None
        Panelln2.BorderStyle = BorderStyle.None
        Panelln3.BorderStyle = BorderStyle.None
        Panelln4.BorderStyle = BorderStyle.None
        Panelln5.BorderStyle = BorderStyle.None
        Panelfs1.BorderStyle = BorderStyle.None
        Panelfs2.BorderStyle = BorderStyle.None
        Panelfs3.BorderStyle = BorderStyle.None
        Panelfs4.BorderStyle = BorderStyle.None
        Panelfs5.BorderStyle = BorderStyle.None
        Panelfs6.BorderStyle = BorderStyle.None
        Panelfs7.BorderStyle = BorderStyle.None
        Panelfs8.BorderStyle = BorderStyle.None
        Panelsp1.BorderStyle = BorderStyle.None
        Panelsp2.BorderStyle = BorderStyle.None
        Panelsp3.BorderStyle = BorderStyle.None
        Panelsp4.BorderStyle = BorderStyle.None
        Panelsp5.BorderStyle = BorderStyle.None
    End Sub

#Region "Linhas()()()()()()()()()()()()()()"
    ''' <summary>
    ''' Toggles the line-style drop-down. A second click closes it. Opening it first frames the
    ''' swatch for the current choice, so the user sees what is selected.
    ''' </summary>
    Private Sub Buttondownstyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownstyle.Click
        If PanelStyle.Visible = True Then
            PanelStyle.Visible = False
        Else
            ' Only indexes 0 to 4 are handled, each by framing the swatch at the same position;
            ' for example, ImageIndex 2 frames Panelln3. Any other index leaves the borders as
            ' they were.
            Select Case ButtonStyle.ImageIndex
                Case 0
                    desabilitar()
                    Panelln1.BorderStyle = BorderStyle.FixedSingle
                Case 1
                    desabilitar()
                    Panelln2.BorderStyle = BorderStyle.FixedSingle
                Case 2
                    desabilitar()
                    Panelln3.BorderStyle = BorderStyle.FixedSingle
                Case 3
                    desabilitar()
                    Panelln4.BorderStyle = BorderStyle.FixedSingle
                Case 4
                    desabilitar()
                    Panelln5.BorderStyle = BorderStyle.FixedSingle
            End Select

            ' Hiding the marker and fill panels keeps at most one drop-down open. The other two
            ' opening handlers hide their siblings the same way.
            Panelstylepoint.Visible = False
            Panelfillstyle.Visible = False
            PanelStyle.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The index is set before it is read back into simbolo.Style, so the symbol takes the picked
    ''' position; clicking this swatch gives Style 0. Because the image index is the style number,
    ''' the button's image order decides which style each picture stands for.
    ''' </summary>
    Private Sub Panelln1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt1.Click
        ButtonStyle.ImageIndex = 0
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
    End Sub

    Private Sub Panelln2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt2.Click
        ButtonStyle.ImageIndex = 1
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
    End Sub

    Private Sub Panelln3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt3.Click
        ButtonStyle.ImageIndex = 2
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
    End Sub

    Private Sub Panelln4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt4.Click
        ButtonStyle.ImageIndex = 3
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
    End Sub

    Private Sub Panelln5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt5.Click
        ButtonStyle.ImageIndex = 4
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
    End Sub
    ''' <summary>
    ''' Hover highlight only: all borders are cleared and this swatch is framed. Nothing is written
    ''' to simbolo until a click.
    ''' </summary>
    Private Sub Panelln1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxlt1.MouseEnter
        desabilitar()
        Panelln1.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelln2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxlt2.MouseEnter
        desabilitar()
        Panelln2.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelln3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxlt3.MouseEnter
        desabilitar()
        Panelln3.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelln4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxlt4.MouseEnter
        desabilitar()
        Panelln4.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelln5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxlt5.MouseEnter
        desabilitar()
        Panelln5.BorderStyle = BorderStyle.FixedSingle
    End Sub
#End Region

#Region "Poligonos()()()()()()()()()()()()()()"

    ''' <summary>
    ''' Toggles the fill-style drop-down the same way as the line picker: it closes if open,
    ''' otherwise it frames the current swatch, hides the other two panels and opens.
    ''' </summary>
    Private Sub Buttondownfill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownfill.Click
        If Panelfillstyle.Visible = True Then
            Panelfillstyle.Visible = False
        Else
            ' Fill swatches are not in index order. Index 0 frames Panelfs2 and index 1 frames
            ' Panelfs1, which matches the swapped values set in Panelfs2_Click and Panelfs1_Click.
            Select Case Buttonfillstyle.ImageIndex
                Case 0
                    desabilitar()
                    Panelfs2.BorderStyle = BorderStyle.FixedSingle
                Case 1
                    desabilitar()
                    Panelfs1.BorderStyle = BorderStyle.FixedSingle
                Case 2
                    desabilitar()
                    Panelfs3.BorderStyle = BorderStyle.FixedSingle
                Case 3
                    desabilitar()
                    Panelfs4.BorderStyle = BorderStyle.FixedSingle
                Case 4
                    desabilitar()
                    Panelfs5.BorderStyle = BorderStyle.FixedSingle
                Case 5
                    desabilitar()
                    Panelfs6.BorderStyle = BorderStyle.FixedSingle
                Case 6
                    desabilitar()
                    Panelfs7.BorderStyle = BorderStyle.FixedSingle
                Case 7
                    desabilitar()
                    Panelfs8.BorderStyle = BorderStyle.FixedSingle
            End Select
            Panelstylepoint.Visible = False
            PanelStyle.Visible = False
            Panelfillstyle.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The first swatch stores index 1 and the second stores 0, so panel position and style number
    ''' differ here. The sample picture copies Buttonfillstyle.Image after the index changes, so it
    ''' shows the newly chosen pattern rather than the old one.
    ''' </summary>
    Private Sub Panelfs1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs1.Click
        Buttonfillstyle.ImageIndex = 1
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs2.Click
        Buttonfillstyle.ImageIndex = 0
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs3.Click
        Buttonfillstyle.ImageIndex = 2
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs4.Click
        Buttonfillstyle.ImageIndex = 3
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs5.Click
        Buttonfillstyle.ImageIndex = 4
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    ''' <summary>
    ''' From here the stored index is not the swatch position minus one. Panelfs6 sets 6, Panelfs7
    ''' sets 7 and Panelfs8 sets 9, so 5 and 8 are never chosen from this panel.
    ''' </summary>
    Private Sub Panelfs6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs6.Click
        Buttonfillstyle.ImageIndex = 6
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs7.Click
        Buttonfillstyle.ImageIndex = 7
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    Private Sub Panelfs8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs8.Click
        Buttonfillstyle.ImageIndex = 9
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        PictureBoxSampleFill.Image = Buttonfillstyle.Image
    End Sub

    ''' <summary>
    ''' Hover framing for fill swatches works the same way as for line swatches. desabilitar clears
    ''' the line and marker panels too, which does no harm because only one drop-down is open.
    ''' </summary>
    Private Sub Panelfs1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs1.MouseEnter
        desabilitar()
        Panelfs1.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs2.MouseEnter
        desabilitar()
        Panelfs2.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs3.MouseEnter
        desabilitar()
        Panelfs3.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs4.MouseEnter
        desabilitar()
        Panelfs4.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs5.MouseEnter
        desabilitar()
        Panelfs5.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs6.MouseEnter
        desabilitar()
        Panelfs6.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs7.MouseEnter
        desabilitar()
        Panelfs7.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelfs8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxfs8.MouseEnter
        desabilitar()
        Panelfs8.BorderStyle = BorderStyle.FixedSingle
    End Sub
#End Region

#Region "Point()()()()()()()()()()()()()()"

    ''' <summary>
    ''' Toggles the marker drop-down. Opening it frames the swatch for Buttonstylepoint.ImageIndex 0
    ''' to 4 and hides the line and fill panels.
    ''' </summary>
    Private Sub Buttondownstylepoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownstylepoint.Click
        If Panelstylepoint.Visible = True Then
            Panelstylepoint.Visible = False
        Else
            Select Case Buttonstylepoint.ImageIndex
                Case 0
                    desabilitar()
                    Panelsp1.BorderStyle = BorderStyle.FixedSingle
                Case 1
                    desabilitar()
                    Panelsp2.BorderStyle = BorderStyle.FixedSingle
                Case 2
                    desabilitar()
                    Panelsp3.BorderStyle = BorderStyle.FixedSingle
                Case 3
                    desabilitar()
                    Panelsp4.BorderStyle = BorderStyle.FixedSingle
                Case 4
                    desabilitar()
                    Panelsp5.BorderStyle = BorderStyle.FixedSingle
            End Select
            PanelStyle.Visible = False
            Panelfillstyle.Visible = False
            Panelstylepoint.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The first three marker swatches share one setup. The TrueType-only controls (rotation text,
    ''' font, character and rotation bar) are locked, and the outline tick box and both outline
    ''' colour swatches are unlocked.
    ''' </summary>
    Private Sub Panelsp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp1.Click
        Buttonstylepoint.ImageIndex = 0
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        txtboxRotation.Enabled = False
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True
    End Sub

    Private Sub Panelsp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp2.Click
        Buttonstylepoint.ImageIndex = 1
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        txtboxRotation.Enabled = False
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True
    End Sub

    Private Sub Panelsp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp3.Click
        Buttonstylepoint.ImageIndex = 2
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        txtboxRotation.Enabled = False
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True
    End Sub

    ''' <summary>
    ''' cbOutlinePoint is unticked before it is locked. A marker that had an outline therefore loses
    ''' it, instead of keeping a ticked box the user can no longer change. The font and rotation
    ''' controls stay locked.
    ''' </summary>
    Private Sub Panelsp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp4.Click
        Buttonstylepoint.ImageIndex = 3
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        cbOutlinePoint.Checked = False
        txtboxRotation.Enabled = False
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = False
        PictureBox5.Enabled = False
        PictureBoxoutlinecolorpoint.Enabled = False
    End Sub

    ''' <summary>
    ''' Locks and clears the outline like Panelsp4_Click, but unlocks font, character, rotation bar
    ''' and rotation text. This is the only handler in this file that enables those four controls.
    ''' </summary>
    Private Sub Panelsp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp5.Click
        Buttonstylepoint.ImageIndex = 4
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        cbOutlinePoint.Checked = False
        txtboxRotation.Enabled = True
        cbFontes.Enabled = True
        cbCaracter.Enabled = True
        tbRotation.Enabled = True
        cbOutlinePoint.Enabled = False
        PictureBox5.Enabled = False
        PictureBoxoutlinecolorpoint.Enabled = False
    End Sub
    ''' <summary>
    ''' Hover framing for marker swatches, cleared first by desabilitar like the other pickers.
    ''' </summary>
    Private Sub Panelsp1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxsp1.MouseEnter
        desabilitar()
        Panelsp1.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Panelsp2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxsp2.MouseEnter
        desabilitar()
        Panelsp2.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelsp3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxsp3.MouseEnter
        desabilitar()
        Panelsp3.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelsp4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxsp4.MouseEnter
        desabilitar()
        Panelsp4.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub Panelsp5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxsp5.MouseEnter
        desabilitar()
        Panelsp5.BorderStyle = BorderStyle.FixedSingle
    End Sub
#End Region

#Region "Colors()()()()()()()()()()()()()()"
    ''' <summary>
    ''' Seeds the dialog with the swatch's current colour, so it opens on the existing choice. Only
    ''' OK writes back, so cancelling leaves both the swatch and simbolo unchanged.
    ''' </summary>
    Private Sub PictureBoxcolorpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorpoint.Click
        ColorDialog1.Color = PictureBoxcolorpoint.BackColor
        ' simbolo is not touched here. The new BackColor raises
        ' PictureBoxcolorpoint_BackColorChanged, which copies the colour into simbolo.Color.
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorpoint.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub PictureBoxoutlinecolorpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxoutlinecolorpoint.Click
        ColorDialog1.Color = PictureBoxoutlinecolorpoint.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxoutlinecolorpoint.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBoxcolorarea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorarea.Click
        ColorDialog1.Color = PictureBoxcolorarea.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorarea.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBoxcolorfill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorfill.Click
        ColorDialog1.Color = PictureBoxcolorfill.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorfill.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub PictureBoxcolorline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorline.Click
        ColorDialog1.Color = PictureBoxcolorline.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorline.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Second click target for the area outline colour. It reads from and writes to
    ''' PictureBoxcolorarea, not itself, so both boxes open the same dialog and update the same
    ''' swatch.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ColorDialog1.Color = PictureBoxcolorarea.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorarea.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the line colour. PictureBox4 only opens the dialog, and the colour lands on
    ''' PictureBoxcolorline.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ColorDialog1.Color = PictureBoxcolorline.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxcolorline.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the marker outline colour, which lands on PictureBoxoutlinecolorpoint. The
    ''' marker style handlers enable or disable this box together with that swatch.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ColorDialog1.Color = PictureBoxoutlinecolorpoint.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PictureBoxoutlinecolorpoint.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' When pri1 is True, this one change is not copied to simbolo. The flag is then always reset
    ''' to False, so every later change is copied. Setting the flag before assigning BackColor lets
    ''' the swatch take a colour without rewriting the symbol.
    ''' </summary>
    Private Sub PictureBoxcolorpoint_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorpoint.BackColorChanged
        If pri1 = False Then
            r = PictureBoxcolorpoint.BackColor.R
            g = PictureBoxcolorpoint.BackColor.G
            b = PictureBoxcolorpoint.BackColor.B
            ' RGB packs red into the low byte, then green, then blue. For example, R 255, G 128, B
            ' 0 gives 255 + 128 × 256 = 33023, which is converted to an unsigned 32-bit value for
            ' simbolo.Color.
            simbolo.Color = System.Convert.ToUInt32(RGB(r, g, b))
        End If
        pri1 = False
    End Sub

    ''' <summary>
    ''' Same one-shot skip, with pri2, for the marker outline swatch. The packed colour goes to
    ''' simbolo.OutlineColor instead of Color.
    ''' </summary>
    Private Sub PictureBoxoutlinecolorpoint_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxoutlinecolorpoint.BackColorChanged
        If pri2 = False Then
            r = PictureBoxoutlinecolorpoint.BackColor.R
            g = PictureBoxoutlinecolorpoint.BackColor.G
            b = PictureBoxoutlinecolorpoint.BackColor.B
            simbolo.OutlineColor = System.Convert.ToUInt32(RGB(r, g, b))
        End If
        pri2 = False
    End Sub

    ''' <summary>
    ''' The area outline swatch also writes simbolo.OutlineColor, with pri3 as its skip flag.
    ''' Whichever outline swatch changed last sets the symbol's outline colour.
    ''' </summary>
    Private Sub PictureBoxcolorarea_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorarea.BackColorChanged
        If pri3 = False Then
            r = PictureBoxcolorarea.BackColor.R
            g = PictureBoxcolorarea.BackColor.G
            b = PictureBoxcolorarea.BackColor.B
            simbolo.OutlineColor = System.Convert.ToUInt32(RGB(r, g, b))
        End If
        pri3 = False
    End Sub

    ''' <summary>
    ''' The fill swatch writes simbolo.Color, the same property as the marker colour swatch, with
    ''' pri4 as its one-shot skip flag.
    ''' </summary>
    Private Sub PictureBoxcolorfill_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorfill.BackColorChanged
        If pri4 = False Then
            r = PictureBoxcolorfill.BackColor.R
            g = PictureBoxcolorfill.BackColor.G
            b = PictureBoxcolorfill.BackColor.B
            simbolo.Color = System.Convert.ToUInt32(RGB(r, g, b))
        End If
        pri4 = False
    End Sub

#End Region

#Region "Espessura()()()()()()"

    ''' <summary>
    ''' Line width, marker size and area outline width all write the one simbolo.Size property, so
    ''' the last control changed decides the value. Load shows only one mode's group, either area or
    ''' point.
    ''' </summary>
    Private Sub nudWeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudWeight.ValueChanged
        simbolo.Size = nudWeight.Value
    End Sub
    ''' <summary>
    ''' KeyUp writes the value again, so a value typed into the box also reaches simbolo as keys are
    ''' released, not only through ValueChanged.
    ''' </summary>
    Private Sub nudWeight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudWeight.KeyUp
        simbolo.Size = nudWeight.Value
    End Sub

    ''' <summary>
    ''' Marker size uses the same pair of handlers, ValueChanged for arrows and KeyUp for typing,
    ''' and both write simbolo.Size.
    ''' </summary>
    Private Sub nudSizePoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSizePoint.ValueChanged
        simbolo.Size = nudSizePoint.Value
    End Sub
    Private Sub nudSizePoint_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSizePoint.KeyUp
        simbolo.Size = nudSizePoint.Value
    End Sub

    ''' <summary>
    ''' The area outline width uses the same pair of handlers on simbolo.Size. Load and
    ''' cbOutline_CheckedChanged hide this control while the outline is off.
    ''' </summary>
    Private Sub nudWeightArea_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudWeightArea.ValueChanged
        simbolo.Size = nudWeightArea.Value
    End Sub

    Private Sub nudWeightArea_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudWeightArea.KeyUp
        simbolo.Size = nudWeightArea.Value
    End Sub
#End Region

#Region "outline()()()()()()()()()()()()()()"

    ''' <summary>
    ''' The outline is set on the symbol first. The colour and width controls then follow it by the
    ''' same rule as frmStilos_Load.
    ''' </summary>
    Private Sub cbOutline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOutline.CheckedChanged
        simbolo.Outline = cbOutline.Checked


        If cbOutline.Checked = True Then

            Label4.Visible = True
            PictureBox3.Visible = True
            PictureBoxcolorarea.Visible = True
            Label5.Visible = True
            nudWeightArea.Visible = True
        Else
            Label4.Visible = False
            PictureBox3.Visible = False
            PictureBoxcolorarea.Visible = False
            Label5.Visible = False
            nudWeightArea.Visible = False
        End If
    End Sub

#End Region

End Class
