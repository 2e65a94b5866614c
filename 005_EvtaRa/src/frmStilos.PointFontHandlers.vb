' Handles the point-symbol options of the style form and localizes the form's captions. Each
' control event writes its value straight into the shared simbolo object: outline, rotation, font,
' character code and colour. carregarfontes fills the font and character lists, and
' cbFontes_SelectedIndexChanged then re-renders the character list through carregarcaracter. OK
' and Cancel record their choice in ok before closing, so the caller can read it afterwards.
Imports MapObjectsLT2
Imports System.Drawing.Text

Partial Public Class frmStilos
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub cbOutlinePoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOutlinePoint.CheckedChanged
        simbolo.Outline = cbOutlinePoint.Checked
        ' The outline colour label and both picture boxes are shown only while the outline is on.
        If cbOutlinePoint.Checked Then
            Label14.Visible = True
            PictureBox5.Visible = True
            PictureBoxoutlinecolorpoint.Visible = True

        Else
            Label14.Visible = False
            PictureBox5.Visible = False
            PictureBoxoutlinecolorpoint.Visible = False
        End If
    End Sub

    Private Sub tbRotation_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRotation.Scroll
        ' The same integer value is shown as text and stored as a Double rotation.
        txtboxRotation.Text = tbRotation.Value
        simbolo.Rotation = CDbl(tbRotation.Value)
    End Sub

    Private Sub carregarfontes()
        Dim numero, fim As Integer
        Dim comboitem As Char
        Dim fontes As InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection
        fim = fontes.Families.Length

        ' The font list must be filled before SelectedItem is set, or nomedafonte has no item to
        ' match; setting it may raise cbFontes_SelectedIndexChanged.
        For numero = 0 To fim - 1
            cbFontes.Items.Add(fontes.Families(numero).Name)
        Next
        fontes.Dispose()
        cbFontes.SelectedItem = nomedafonte

        Dim altura As Integer
        ' This adds 223 entries, from code 33 up to 255, skipping the space and control codes.
        For numero = 33 To 255
            comboitem = ChrW(numero)
            cbCaracter.Items.Add(comboitem)
        Next
        ' Changing the font can resize the combo box, so its height is saved here and restored
        ' below.
        altura = cbCaracter.Height

        cbCaracter.Font = New System.Drawing.Font(simbolo.Font.Name, cbCaracter.Font.Size)
        cbCaracter.Height = altura
        ' The items are Char values, so ChrW yields an equal Char and selects the matching entry.
        cbCaracter.SelectedItem = ChrW(caracterindex)

    End Sub

    Private Sub carregarcaracter(ByVal fonte As String)
        Dim altura As Integer
        altura = cbCaracter.Height
        ' If the font cannot be created, the message is shown and the previous font stays in
        ' place.
        Try
            cbCaracter.Font = New System.Drawing.Font(fonte, cbCaracter.Font.Size)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

        cbCaracter.Height = altura
    End Sub

    Private Sub cbCaracter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCaracter.SelectedIndexChanged
        simbolo.CharacterIndex = AscW(cbCaracter.Text)
    End Sub

    Private Sub cbFontes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFontes.SelectedIndexChanged
        ' Only the name is set on the new StdFont; the character list is then redrawn in that
        ' font.
        Dim novafonte As New stdole.StdFont
        novafonte.Name = cbFontes.Text
        simbolo.Font = novafonte

        carregarcaracter(novafonte.Name)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ok = True
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ok = False
        Me.Close()
    End Sub

    Private Sub PictureBoxcolorline_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorline.BackColorChanged
        ' pri5 suppresses exactly one colour change and is cleared on every call, so later changes
        ' reach simbolo.
        If Not pri5 Then
            r = PictureBoxcolorline.BackColor.R
            g = PictureBoxcolorline.BackColor.G
            b = PictureBoxcolorline.BackColor.B
            ' RGB packs red into the low byte; for example 255, 128, 0 gives 255 + 128·256 =
            ' 33023.
            simbolo.Color = RGB(r, g, b)
        End If
        pri5 = False
    End Sub

    Public Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "Area Style"
        msg(2) = "Line Style"
        msg(3) = "Point Style"

    End Sub

    Public Sub traduz()
        Dim tradutor As New Traducao(24)
        With tradutor
            ' Text is copied only when the tradutor's ok flag is set; otherwise the defaults from
            ' iniciaMensagens and the designer stay. Rows 0 to 26 are read, all from column
            ' coluna(0).
            If .ok = True Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))
                gbArea.Text = .Linhas(4)(.coluna(0))
                GroupBox2.Text = .Linhas(5)(.coluna(0))
                Label6.Text = .Linhas(6)(.coluna(0))
                Label7.Text = .Linhas(7)(.coluna(0))
                GroupBox1.Text = .Linhas(8)(.coluna(0))
                cbOutline.Text = .Linhas(9)(.coluna(0))
                Label5.Text = .Linhas(10)(.coluna(0))
                Label4.Text = .Linhas(11)(.coluna(0))
                btOK.Text = .Linhas(12)(.coluna(0))
                btCancel.Text = .Linhas(13)(.coluna(0))
                gbLine.Text = .Linhas(14)(.coluna(0))
                Label10.Text = .Linhas(15)(.coluna(0))
                Label9.Text = .Linhas(16)(.coluna(0))
                Label8.Text = .Linhas(17)(.coluna(0))
                gbPoint.Text = .Linhas(18)(.coluna(0))
                cbOutlinePoint.Text = .Linhas(19)(.coluna(0))
                Label22.Text = .Linhas(20)(.coluna(0))
                Label21.Text = .Linhas(21)(.coluna(0))
                Label20.Text = .Linhas(22)(.coluna(0))
                Label11.Text = .Linhas(23)(.coluna(0))
                Label14.Text = .Linhas(24)(.coluna(0))
                Label12.Text = .Linhas(25)(.coluna(0))
                Label13.Text = .Linhas(26)(.coluna(0))


            End If
        End With
        tradutor = Nothing
    End Sub
End Class
