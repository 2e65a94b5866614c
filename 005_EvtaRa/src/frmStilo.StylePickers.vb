' Event handlers for a style dialog that edits a map layer's label renderer and its geometry
' symbol. The font, label-checkbox and mask-colour handlers write straight into the label renderer
' `letra` and redraw `MapText`. The font handler also hands `letra` to `ppontotext` as its
' renderer. Three drop-down pickers (line, fill and point style) each open one panel of swatches,
' hide the other two, write the picked index into `simbolo.Style`, enable `btApply` and redraw
' `mapsample`. `desabilitar` is shared by every hover and open handler so that only one swatch
' panel shows a raised border at a time. Colour swatch handlers only store the chosen colour in a
' swatch's `BackColor`.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2
Partial Public Class frmStilo
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Cancel path: `ok` is set to False before `Close`, so any code that reads `ok` after the form
    ''' closes sees False on this path.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ok = False
        Me.Close()
	End Sub
	
    ''' <summary>
    ''' Apply does nothing itself and defers to `aplicar`. Every style pick below sets
    ''' `btApply.Enabled` to True.
    ''' </summary>
    Private Sub btApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btApply.Click
        aplicar()
	End Sub
	
    ''' <summary>
    ''' Label font and colour picker. The dialog is seeded from the current state, and on OK the
    ''' chosen font is written both to the layer's `pfoonte` and, as a stdole font, to `letra`'s
    ''' default symbol.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim cor As System.Drawing.Color
        ' `FromOle` reads a packed OLE colour with red in the low byte, the same layout `RGB`
        ' produces below. The seed colour is read from `label`'s default symbol, while the result
        ' is written to `letra`.
        cor = ColorTranslator.FromOle(System.Convert.ToInt32(label.DefaultSymbol.Color))
        FontDialog1.Color = cor
        'UPGRADE_WARNING: Couldn't resolve default property of object frmMapa().pFoonte. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        FontDialog1.Font = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pfoonte
        ' Hiding the script selector keeps the user to the font's default character set.
        FontDialog1.AllowScriptChange = False
        ' A cancelled dialog leaves `pfoonte`, `tipodeletra` and `letra` untouched and skips the
        ' redraw.
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'UPGRADE_WARNING: Couldn't resolve default property of object frmMapa().pFoonte. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mdlGlobal.frmMapa(indice).ptema(indicedomomento).pfoonte = FontDialog1.Font

            ' The map renderer takes a stdole `StdFont`, so each .NET `Font` property is copied
            ' across by hand; .NET's `Strikeout` becomes `Strikethrough`. Any property not copied
            ' here, such as weight beyond Bold, is lost.
            Dim Font As New stdole.StdFont
            Font.Name = FontDialog1.Font.Name
            Font.Bold = FontDialog1.Font.Bold
            Font.Italic = FontDialog1.Font.Italic
            Font.Size = FontDialog1.Font.Size
            Font.Underline = FontDialog1.Font.Underline
            Font.Strikethrough = FontDialog1.Font.Strikeout

            ' `tipodeletra` keeps the converted font so it can be assigned to `letra` below and
            ' stays on the form afterwards.
            tipodeletra = Font

            
            Dim c As Color


            c = New Color
            c = FontDialog1.Color

            ' With Option Strict Off, the `Single` channels are narrowed implicitly to the
            ' integers `RGB` expects. `RGB` packs red + green*256 + blue*65536, so orange
            ' (255,128,0) gives 255 + 32768 + 0 = 33023, which `FromOle` on the next open turns
            ' back into (255,128,0).
            Dim r, b, g As Single

            r = c.R
            g = c.G
            b = c.B
            ' `RGB` never exceeds 16777215 and is never negative, so the conversion to the
            ' unsigned colour type cannot overflow.
            letra.DefaultSymbol.Color = System.Convert.ToUInt32(RGB(r, g, b))

            ' Font and colour are set on `letra` before it is assigned as `ppontotext`'s renderer,
            ' so the refresh that follows draws both changes at once.
            letra.DefaultSymbol.Font = tipodeletra
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.DefaultSymbol. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.Renderer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ppontotext.Renderer = letra
            ' The label map is redrawn only on the OK path.
            MapText.CtlRefresh()

        End If
	End Sub
	
	''' <summary>
	''' Mirrors the checkbox into `letra.DrawBackground`, then redraws `MapText` so the change shows
	''' immediately rather than on Apply.
	''' </summary>
	Private Sub CheckBoxDraw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDraw.CheckedChanged
        If CheckBoxDraw.Checked = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.DrawBackground. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.DrawBackground = True
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.DrawBackground. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.DrawBackground = False
        End If
        MapText.CtlRefresh()
	End Sub
	
    ''' <summary>
    ''' Same pattern as the background checkbox: the checked state is copied to
    ''' `letra.AllowDuplicates` and `MapText` is redrawn at once.
    ''' </summary>
    Private Sub CheckBoxAllow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAllow.CheckedChanged
        
        If CheckBoxAllow.Checked = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.AllowDuplicates. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.AllowDuplicates = True
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.AllowDuplicates. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.AllowDuplicates = False
        End If
        MapText.CtlRefresh()
    End Sub

    ''' <summary>
    ''' Turns label masking on or off. `ButtonMask` is enabled only while masking is on, so a mask
    ''' colour can only be picked then. This handler does not touch `MaskColor`, so masking resumes
    ''' with whatever colour `letra` already holds.
    ''' </summary>
    Private Sub CheckBoxMask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMask.CheckedChanged
        Dim R As Short
        Dim G As Short
        Dim B As Short
        If CheckBoxMask.Checked = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.MaskLabels. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.MaskLabels = True

            ' `R`, `G` and `B` are read from the mask button's colour here, but this handler
            ' passes none of them to `letra`.
            R = ButtonMask.BackColor.R
            G = ButtonMask.BackColor.G
            B = ButtonMask.BackColor.B


            ButtonMask.Enabled = True
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object letra.MaskLabels. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.MaskLabels = False
            ' Disabling the button while masking is off keeps the stored `MaskColor` from being
            ' changed.
            ButtonMask.Enabled = False
        End If
        MapText.CtlRefresh()
    End Sub


    ''' <summary>
    ''' `ButtonMask`'s `BackColor` serves both as the visible swatch and as the dialog's seed, so
    ''' reopening the dialog starts from the last mask colour chosen.
    ''' </summary>
    Private Sub ButtonMask_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMask.Click
        Dim R As Short
        Dim G As Short
        Dim B As Short
        ColorDialog1.Color = ButtonMask.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The new colour is shown on the button first and then packed with `RGB`, e.g. white
            ' (255,255,255) gives 16777215 for `MaskColor`.
            ButtonMask.BackColor = ColorDialog1.Color
            R = ButtonMask.BackColor.R
            G = ButtonMask.BackColor.G
            B = ButtonMask.BackColor.B

            'UPGRADE_WARNING: Couldn't resolve default property of object letra.MaskColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            letra.MaskColor = System.Convert.ToUInt32(RGB(R, G, B))
            ' Only a confirmed choice redraws `MapText`; Cancel leaves the button colour and
            ' `MaskColor` as they were.
            MapText.CtlRefresh()

        End If
    End Sub

    ''' <summary>
    ''' `guardafield` receives the combo's text after each selection change, so it always holds the
    ''' field name currently shown.
    ''' </summary>
    Private Sub ComboBoxField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxField.SelectedIndexChanged
        guardafield = ComboBoxField.Text
    End Sub


    ''' <summary>
    ''' Resets the border of every swatch panel in all three pickers: 5 line, 8 fill and 5 point. A
    ''' caller then raises exactly one panel, so across the form at most one swatch looks
    ''' highlighted.
    ''' </summary>
    Private Sub desabilitar()
        Panelln1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelln2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelln3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelln4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelln5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelfs8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelsp1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelsp2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelsp3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelsp4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panelsp5.BorderStyle = System.Windows.Forms.BorderStyle.None


    End Sub

    ''' <summary>
    ''' Toggles the line-style drop-down. When opening, the swatch matching the current style is
    ''' highlighted first, and the fill and point panels are hidden so only one drop-down is open.
    ''' </summary>
    Private Sub Buttondownstyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownstyle.Click
        If PanelStyle.Visible = True Then
            PanelStyle.Visible = False
        Else

            ' `ImageIndex` 0 to 4 maps to `Panelln1` to `Panelln5`. Any other value matches no
            ' Case, so `desabilitar` is not called and borders stay as the last hover left them.
            Select Case ButtonStyle.ImageIndex
                Case 0
                    desabilitar()
                    Panelln1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 1
                    desabilitar()
                    Panelln2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 2
                    desabilitar()
                    Panelln3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 3
                    desabilitar()
                    Panelln4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 4
                    desabilitar()
                    Panelln5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End Select
            Panelstylepoint.Visible = False
            Panelfillstyle.Visible = False
            PanelStyle.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Handles the picture box inside `Panelln1`, not the panel itself, despite the handler's name.
    ''' Picking a swatch closes the drop-down and applies the style only to the `mapsample` preview.
    ''' </summary>
    Private Sub Panelln1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt1.Click
        ' The button's image index doubles as the style value: the first line swatch gives 0 on
        ' the button and 0 in `simbolo.Style`.
        ButtonStyle.ImageIndex = 0
        PanelStyle.Visible = False
        'UPGRADE_WARNING: Couldn't resolve default property of object simbolo.Style. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        simbolo.Style = ButtonStyle.ImageIndex
        ' The sample strip copies the clicked swatch's own image, whereas the fill and point
        ' pickers copy the button's image.
        pbSampleLine.Image = PictureBoxlt1.Image
        ' `btApply` is enabled after the pick so the previewed style can then be committed through
        ' `aplicar`.
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    ''' <summary>
    ''' Second line swatch: style 1, otherwise identical to the first.
    ''' </summary>
    Private Sub Panelln2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt2.Click
        ButtonStyle.ImageIndex = 1
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
        pbSampleLine.Image = PictureBoxlt2.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelln3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt3.Click
        ButtonStyle.ImageIndex = 2
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
        pbSampleLine.Image = PictureBoxlt3.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    ''' <summary>
    ''' Fourth line swatch: style 3.
    ''' </summary>
    Private Sub Panelln4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt4.Click
        ButtonStyle.ImageIndex = 3
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
        pbSampleLine.Image = PictureBoxlt4.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelln5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt5.Click
        ButtonStyle.ImageIndex = 4
        PanelStyle.Visible = False
        simbolo.Style = ButtonStyle.ImageIndex
        pbSampleLine.Image = PictureBoxlt5.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    ''' <summary>
    ''' Hover highlight. Clearing all panels first keeps the highlight unique even when it moves
    ''' between pickers.
    ''' </summary>
    Private Sub Panelln1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt1.MouseEnter
        desabilitar()
        Panelln1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelln2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt2.MouseEnter
        desabilitar()
        Panelln2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelln3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt3.MouseEnter
        desabilitar()
        Panelln3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelln4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt4.MouseEnter
        desabilitar()
        Panelln4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelln5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxlt5.MouseEnter
        desabilitar()
        Panelln5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Toggles the fill-style drop-down, closing the line and point panels when it opens.
    ''' </summary>
    Private Sub Buttondownfill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownfill.Click
        If Panelfillstyle.Visible = True Then
            Panelfillstyle.Visible = False
        Else

            ' Here the index-to-panel mapping is not positional: 0 raises `Panelfs2`, 1 raises
            ' `Panelfs1`, and 2 to 7 raise `Panelfs3` to `Panelfs8`.
            Select Case Buttonfillstyle.ImageIndex
                Case 0
                    desabilitar()
                    Panelfs2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 1
                    desabilitar()
                    Panelfs1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 2
                    desabilitar()
                    Panelfs3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 3
                    desabilitar()
                    Panelfs4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 4
                    desabilitar()
                    Panelfs5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 5
                    desabilitar()
                    Panelfs6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 6
                    desabilitar()
                    Panelfs7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 7
                    desabilitar()
                    Panelfs8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End Select
            Panelstylepoint.Visible = False
            PanelStyle.Visible = False
            Panelfillstyle.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' The style value each fill swatch writes is not its position. `fs1`→1, `fs2`→0,
    ''' `fs3`–`fs5`→2–4, `fs6`→6, `fs7`→7, `fs8`→9. That value goes both into the button's
    ''' `ImageIndex` and into `simbolo.Style`.
    ''' </summary>
    Private Sub Panelfs1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs1.Click
        Buttonfillstyle.ImageIndex = 1
        Panelfillstyle.Visible = False
        ' The line, fill and point pickers all write the same `simbolo.Style`, so whichever picker
        ' was used last decides the previewed style.
        simbolo.Style = Buttonfillstyle.ImageIndex
        ' The sample copies `Buttonfillstyle`'s image after its `ImageIndex` changed, i.e. the
        ' image-list entry for the new value, not the clicked picture box's image.
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    ''' <summary>
    ''' First image-list entry: style 0.
    ''' </summary>
    Private Sub Panelfs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs2.Click
        Buttonfillstyle.ImageIndex = 0
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelfs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs3.Click
        Buttonfillstyle.ImageIndex = 2
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelfs4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs4.Click
        Buttonfillstyle.ImageIndex = 3
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelfs5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs5.Click
        Buttonfillstyle.ImageIndex = 4
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()
    End Sub

    ''' <summary>
    ''' Index 5 is skipped; this swatch writes 6.
    ''' </summary>
    Private Sub Panelfs6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs6.Click
        Buttonfillstyle.ImageIndex = 6
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()

    End Sub

    Private Sub Panelfs7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs7.Click
        Buttonfillstyle.ImageIndex = 7
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()

    End Sub

    Private Sub Panelfs8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs8.Click
        ' Writes 9, a value the drop-down's Select Case has no branch for.
        Buttonfillstyle.ImageIndex = 9
        Panelfillstyle.Visible = False
        simbolo.Style = Buttonfillstyle.ImageIndex
        pbSampleFill.Image = Buttonfillstyle.Image
        btApply.Enabled = True
        mapsample.CtlRefresh()

    End Sub


    ''' <summary>
    ''' Fill-swatch hover highlight, same pattern as the line swatches.
    ''' </summary>
    Private Sub Panelfs1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs1.MouseEnter
        desabilitar()
        Panelfs1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs2.MouseEnter
        desabilitar()
        Panelfs2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs3.MouseEnter
        desabilitar()
        Panelfs3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs4.MouseEnter
        desabilitar()
        Panelfs4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs5.MouseEnter
        desabilitar()
        Panelfs5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub


    Private Sub Panelfs6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs6.MouseEnter
        desabilitar()
        Panelfs6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs7.MouseEnter
        desabilitar()
        Panelfs7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelfs8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxfs8.MouseEnter
        desabilitar()
        Panelfs8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Toggles the point-style drop-down, closing the line and fill panels when it opens.
    ''' `ImageIndex` 0 to 4 maps in order to `Panelsp1` to `Panelsp5`.
    ''' </summary>
    Private Sub Buttondownstylepoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttondownstylepoint.Click
        If Panelstylepoint.Visible = True Then
            Panelstylepoint.Visible = False
        Else

            Select Case Buttonstylepoint.ImageIndex
                Case 0
                    desabilitar()
                    Panelsp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 1
                    desabilitar()
                    Panelsp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 2
                    desabilitar()
                    Panelsp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 3
                    desabilitar()
                    Panelsp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                Case 4
                    desabilitar()
                    Panelsp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End Select
            PanelStyle.Visible = False
            Panelfillstyle.Visible = False
            Panelstylepoint.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Point styles 0 to 2 take an outline but no font character. The rotation, font and character
    ''' controls are disabled, and the outline checkbox and both outline colour swatches are
    ''' enabled.
    ''' </summary>
    Private Sub Panelsp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp1.Click
        Buttonstylepoint.ImageIndex = 0
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        pbSamplePoint.Image = Buttonstylepoint.Image

        txtboxRotation.Enabled = False
        btApply.Enabled = True
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True

        mapsample.CtlRefresh()

    End Sub

    ''' <summary>
    ''' Point style 1: same control states as style 0.
    ''' </summary>
    Private Sub Panelsp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp2.Click
        Buttonstylepoint.ImageIndex = 1
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        pbSamplePoint.Image = Buttonstylepoint.Image

        txtboxRotation.Enabled = False
        btApply.Enabled = True
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True

        mapsample.CtlRefresh()

    End Sub

    ''' <summary>
    ''' Point style 2: same control states as style 0.
    ''' </summary>
    Private Sub Panelsp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp3.Click
        Buttonstylepoint.ImageIndex = 2
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        pbSamplePoint.Image = Buttonstylepoint.Image
        txtboxRotation.Enabled = False
        btApply.Enabled = True
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = True
        PictureBox5.Enabled = True
        PictureBoxoutlinecolorpoint.Enabled = True
        mapsample.CtlRefresh()

    End Sub

    ''' <summary>
    ''' Point style 3 uses neither an outline nor a font character, so every related control is
    ''' disabled.
    ''' </summary>
    Private Sub Panelsp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp4.Click
        Buttonstylepoint.ImageIndex = 3
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        pbSamplePoint.Image = Buttonstylepoint.Image
        ' The outline box is unchecked before being disabled so it cannot be left checked where
        ' the user can no longer clear it.
        cbOutlinePoint.Checked = False
        txtboxRotation.Enabled = False
        btApply.Enabled = True
        cbFontes.Enabled = False
        cbCaracter.Enabled = False
        tbRotation.Enabled = False
        cbOutlinePoint.Enabled = False
        PictureBox5.Enabled = False
        PictureBoxoutlinecolorpoint.Enabled = False
        mapsample.CtlRefresh()

    End Sub

    ''' <summary>
    ''' Point style 4 is the only one that enables rotation, font and character selection; the
    ''' outline is cleared and disabled as for style 3.
    ''' </summary>
    Private Sub Panelsp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp5.Click
        Buttonstylepoint.ImageIndex = 4
        Panelstylepoint.Visible = False
        simbolo.Style = Buttonstylepoint.ImageIndex
        pbSamplePoint.Image = Buttonstylepoint.Image
        cbOutlinePoint.Checked = False
        txtboxRotation.Enabled = True
        btApply.Enabled = True
        cbFontes.Enabled = True
        cbCaracter.Enabled = True
        tbRotation.Enabled = True
        cbOutlinePoint.Enabled = False
        PictureBox5.Enabled = False
        PictureBoxoutlinecolorpoint.Enabled = False
        mapsample.CtlRefresh()
    End Sub

    Private Sub Panelsp1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp1.MouseEnter
        desabilitar()
        Panelsp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelsp2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp2.MouseEnter
        desabilitar()
        Panelsp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelsp3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp3.MouseEnter
        desabilitar()
        Panelsp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelsp4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp4.MouseEnter
        desabilitar()
        Panelsp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub Panelsp5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxsp5.MouseEnter
        desabilitar()
        Panelsp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Colour swatch pattern used by all the handlers below. The dialog is seeded with the swatch's
    ''' colour, and only OK writes back. Nothing here touches `simbolo` or `letra`; the colour lives
    ''' only in the swatch's `BackColor`.
    ''' </summary>
    Private Sub PictureBoxcolorpoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorpoint.Click
        ColorDialog1.Color = PictureBoxcolorpoint.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorpoint.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Point outline swatch; `PictureBox5` edits the same colour.
    ''' </summary>
    Private Sub PictureBoxoutlinecolorpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxoutlinecolorpoint.Click
        ColorDialog1.Color = PictureBoxoutlinecolorpoint.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxoutlinecolorpoint.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBoxcolorarea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorarea.Click
        ColorDialog1.Color = PictureBoxcolorarea.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorarea.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBoxcolorfill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorfill.Click
        ColorDialog1.Color = PictureBoxcolorfill.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorfill.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBoxcolorline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxcolorline.Click
        ColorDialog1.Color = PictureBoxcolorline.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorline.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' `PictureBox3` edits `PictureBoxcolorarea`'s colour rather than its own, so two controls
    ''' share one stored area colour.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ColorDialog1.Color = PictureBoxcolorarea.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorarea.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' `PictureBox4` likewise stores into the line colour swatch.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ColorDialog1.Color = PictureBoxcolorline.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxcolorline.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' `PictureBox5` stores into the point outline swatch. It is enabled and disabled together with
    ''' that swatch by the point-style handlers.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ColorDialog1.Color = PictureBoxoutlinecolorpoint.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxoutlinecolorpoint.BackColor = ColorDialog1.Color
        End If
    End Sub

End Class
