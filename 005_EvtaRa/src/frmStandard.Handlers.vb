' Edits the display settings of one map window, the mdlGlobal.frmMapa entry chosen by indice. On
' load its annotation fonts and colors, background colors, scale state, cancel action, scrollbars
' and refresh count are copied into the controls. The font buttons, color boxes and swap buttons
' change only these controls and the pending fClick and fTheme fonts. The map window is written to
' only in aplicar, which the OK button calls before closing.
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel.Design
Imports stdole

Partial Public Class frmStandard
    Inherits System.Windows.Forms.Form

    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click
        aplicar()
        ' ok is set only on this path, after the settings have been applied; closing the form any
        ' other way leaves it unchanged.
        ok = True
        Me.Close()
    End Sub

    Private Sub btFonteClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFonteClick.Click
        ' The dialog starts from the preview's current font and color, so confirming without
        ' changes keeps them as they are.
        fd.Color = rtbClick.ForeColor
        fd.Font = rtbClick.Font
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbClick.ForeColor = fd.Color
            rtbClick.Font = fd.Font
            rtbClick.Text = fd.Font.Name
            ' A new StdFont is built on each confirm; aplicar writes the click font and its color
            ' only when fClick is not Nothing, so both stay untouched unless this dialog was
            ' confirmed.
            fClick = New StdFont
            fClick.Bold = fd.Font.Bold
            fClick.Italic = fd.Font.Italic
            fClick.Size = fd.Font.Size
            fClick.Name = fd.Font.Name
            fClick.Strikethrough = fd.Font.Strikeout
            fClick.Underline = fd.Font.Underline
        End If
    End Sub

    Private Sub frmStandard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ncolor As Integer
        Dim color As System.Drawing.Color
        Dim f As System.Drawing.Font
        Dim f2 As System.Drawing.Font
        With mdlGlobal.frmMapa(indice)
            'Label
            f = New System.Drawing.Font(.symbolClickAnn.Font.Name, .symbolClickAnn.Font.Size, estilo(.symbolClickAnn.Font))
            rtbClick.Text = f.Name
            rtbClick.Font = f
            'Cor
            ncolor = .symbolClickAnn.Color
            ' The annotation color is an OLE color integer; for example 255 becomes pure red here,
            ' and aplicar packs it back the same way with RGB.
            color = System.Drawing.ColorTranslator.FromOle(ncolor)
            rtbClick.ForeColor = color

            'Label
            f2 = New System.Drawing.Font(.symbolThemeAnn.Font.Name, .symbolThemeAnn.Font.Size, estilo(.symbolThemeAnn.Font))
            rtbTheme.Text = f2.Name
            rtbTheme.Font = f2
            'Cor
            ncolor = .symbolThemeAnn.Color
            color = System.Drawing.ColorTranslator.FromOle(ncolor)
            rtbTheme.ForeColor = color

            picBackMap.BackColor = .Map1.BackColor
            picBackScale.BackColor = .Escala.BackColor
            cbDisplayScale.Checked = .mnScale.Checked
            ' checado keeps the scale state that was last applied, so aplicar can tell whether the
            ' box was changed.
            checado = cbDisplayScale.Checked

            ' CancelAction is used directly as the list position, so the items in cbESC must stay
            ' in the order of its values.
            cbESC.SelectedIndex = .Map1.CancelAction

            cbScroll.Checked = .Map1.ScrollBars

            txtRefreshCount.Text = .Map1.RefreshCount
        End With

    End Sub

    ''' <summary>
    ''' The bold, italic, underline and strikeout of a StdFont, the styles the font buttons write back.
    ''' </summary>
    Private Function estilo(ByVal fonte As StdFont) As FontStyle
        ' Each IIf gives its flag or 0, and the Or joins them; bold plus underline gives Bold Or
        ' Underline, and a font with no flags gives Regular.
        Return CType(IIf(fonte.Bold, FontStyle.Bold, 0) Or IIf(fonte.Italic, FontStyle.Italic, 0) Or _
            IIf(fonte.Underline, FontStyle.Underline, 0) Or IIf(fonte.Strikethrough, FontStyle.Strikeout, 0), FontStyle)
    End Function

    Private Sub btThemeFonte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btThemeFonte.Click
        fd.Color = rtbTheme.ForeColor
        fd.Font = rtbTheme.Font
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbTheme.ForeColor = fd.Color
            rtbTheme.Font = fd.Font
            rtbTheme.Text = fd.Font.Name
            fTheme = New StdFont
            fTheme.Bold = fd.Font.Bold
            fTheme.Italic = fd.Font.Italic
            fTheme.Size = fd.Font.Size
            fTheme.Name = fd.Font.Name
            fTheme.Strikethrough = fd.Font.Strikeout
            fTheme.Underline = fd.Font.Underline
        End If
    End Sub

    Sub aplicar()
        Dim f As frmMapa
        f = mdlGlobal.frmMapa(indice)
        If Not fClick Is Nothing Then
            f.symbolClickAnn.Font = fClick
            ' RGB puts red in the low byte and drops alpha; a ForeColor of (255, 128, 0) becomes
            ' 255 + 128 * 256 = 33023.
            f.symbolClickAnn.Color = RGB( _
                            rtbClick.ForeColor.R, _
                            rtbClick.ForeColor.G, _
                            rtbClick.ForeColor.B)
        End If

        If Not fTheme Is Nothing Then
            f.symbolThemeAnn.Font = fTheme
            f.symbolThemeAnn.Color = RGB( _
                            rtbTheme.ForeColor.R, _
                            rtbTheme.ForeColor.G, _
                            rtbTheme.ForeColor.B)
        End If


        f.Map1.CancelAction = cbESC.SelectedIndex

        f.Map1.BackColor = picBackMap.BackColor
        f.Escala.BackColor = picBackScale.BackColor
        ' Both scale controls take the single scale background color.
        f.Escala2.BackColor = picBackScale.BackColor

        f.Map1.ScrollBars = cbScroll.CheckState

        ' Text that is not a number leaves the refresh count as it was.
        If IsNumeric(txtRefreshCount.Text) Then f.Map1.RefreshCount = txtRefreshCount.Text

        ' The scale menu handler runs only when the box differs from the state last applied, and
        ' checado is then updated so that repeated calls do not run it again.
        If checado <> cbDisplayScale.Checked Then
            f.mnScale_Click(Nothing, Nothing)
            checado = cbDisplayScale.Checked
        End If

        ' The map is refreshed once, after all the settings above are in place.
        f.Map1.CtlRefresh()
        f = Nothing
    End Sub

    Private Sub btMapToScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMapToScale.Click
        picBackScale.BackColor = picBackMap.BackColor
    End Sub

    Private Sub btScaleToMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btScaleToMap.Click
        picBackMap.BackColor = picBackScale.BackColor
    End Sub

    Private Sub btInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInvert.Click
        Dim c As Color
        ' The scale color is held in c so the two boxes can exchange colors without one
        ' overwriting the other.
        c = picBackScale.BackColor
        picBackScale.BackColor = picBackMap.BackColor
        picBackMap.BackColor = c
        c = Nothing
    End Sub

    Private Sub picBackMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBackMap.Click
        ' Reset clears whatever the shared dialog kept from earlier use before the box's current
        ' color is preselected.
        ColorDialog1.Reset()
        ColorDialog1.Color = picBackMap.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            picBackMap.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub picBackScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBackScale.Click
        ColorDialog1.Reset()
        ColorDialog1.Color = picBackScale.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            picBackScale.BackColor = ColorDialog1.Color
        End If
    End Sub
End Class
