' Dialog for choosing two background colours for the map window at position indice in
' mdlGlobal.frmMapa: PictureBox1 holds the map colour and PictureBox2 the scale colour. It also
' turns that window's scale display on or off. The caller must set indice before showing the form,
' because Load reads that window's scale menu. OK stores the colours in the public bytes, sets ok
' and closes. Apply also pushes the colours onto the map window and leaves the dialog open, while
' Cancel only clears ok.
Option Strict Off
Option Explicit On
Public Class frmMapaProp
    ''' <summary>
    ''' r, g, b hold the map colour and r2, g2, b2 the scale colour, filled only by OK or Apply;
    ''' alpha is not kept.
    ''' </summary>
    Public r, g, b, r2, g2, b2 As Byte
    Public indice As Integer
    ''' <summary>
    ''' Scale-display state as last applied; a toggle is sent only when the checkbox differs from
    ''' it.
    ''' </summary>
    Public checado As Boolean
    Public ok As Boolean


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, since it sets the texts of controls created there.
        traduz()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        r = Me.PictureBox1.BackColor.R
        g = Me.PictureBox1.BackColor.G
        b = Me.PictureBox1.BackColor.B
        r2 = Me.PictureBox2.BackColor.R
        g2 = Me.PictureBox2.BackColor.G
        b2 = Me.PictureBox2.BackColor.B
        ' mnScale_Click toggles the scale, so checado is updated afterwards. For example, Load
        ' sees True, the user unchecks and clicks Apply, which toggles and sets False; a later OK
        ' then sees no difference and does not toggle back.
        If checado <> cbDisplayScale.Checked Then
            mdlGlobal.frmMapa(indice).mnScale_Click(sender, e)
            checado = cbDisplayScale.Checked
        End If
        ok = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ok = False
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The swatch's current colour is preselected; cancelling the dialog leaves the swatch
        ' unchanged.
        ColorDialog1.Reset()
        ColorDialog1.Color = Me.PictureBox2.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.PictureBox2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ColorDialog1.Reset()
        ColorDialog1.Color = Me.PictureBox1.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.PictureBox1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        r = Me.PictureBox1.BackColor.R
        g = Me.PictureBox1.BackColor.G
        b = Me.PictureBox1.BackColor.B
        r2 = Me.PictureBox2.BackColor.R
        g2 = Me.PictureBox2.BackColor.G
        b2 = Me.PictureBox2.BackColor.B
        ok = True
        ' The scale colour goes to both scale controls and both panels; CtlRefresh then redraws
        ' the map.
        mdlGlobal.frmMapa(indice).Map1.BackColor = Me.PictureBox1.BackColor
        mdlGlobal.frmMapa(indice).Escala.CtlBackColor = Me.PictureBox2.BackColor
        mdlGlobal.frmMapa(indice).Escala2.CtlBackColor = Me.PictureBox2.BackColor
        mdlGlobal.frmMapa(indice).PanelEscala.BackColor = Me.PictureBox2.BackColor
        mdlGlobal.frmMapa(indice).PanelMove.BackColor = Me.PictureBox2.BackColor
        If checado <> cbDisplayScale.Checked Then
            mdlGlobal.frmMapa(indice).mnScale_Click(sender, e)
            checado = cbDisplayScale.Checked
        End If
        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
    End Sub

    Private Sub btMapToScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMapToScale.Click
        Me.PictureBox2.BackColor = Me.PictureBox1.BackColor
    End Sub

    Private Sub btScaleToMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btScaleToMap.Click
        Me.PictureBox1.BackColor = Me.PictureBox2.BackColor
    End Sub

    Private Sub btInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInvert.Click
        Dim aux As Color = Me.PictureBox2.BackColor
        Me.PictureBox2.BackColor = Me.PictureBox1.BackColor
        Me.PictureBox1.BackColor = aux
        aux = Nothing
    End Sub

    Private Sub frmMapaProp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads from window indice, so indice must already be valid.
        cbDisplayScale.Checked = mdlGlobal.frmMapa(indice).mnScale.Checked
        checado = cbDisplayScale.Checked
        tpMapArea.Text = Me.Text
    End Sub

    Public Sub traduz()
        Dim traducao As New Traducao(17)
        With traducao
            ' If the translation is not ok, the designer texts stay; rows 0 to 7 map to the
            ' controls below.
            If .ok Then
                Button1.Text = .Linhas(0).Item(.coluna(0))
                Button2.Text = .Linhas(1).Item(.coluna(0))
                Button3.Text = .Linhas(2).Item(.coluna(0))
                GroupBox1.Text = .Linhas(3).Item(.coluna(0))
                Label2.Text = .Linhas(4).Item(.coluna(0))
                Label1.Text = .Linhas(5).Item(.coluna(0))
                cbDisplayScale.Text = .Linhas(6).Item(.coluna(0))
                Me.Text = .Linhas(7).Item(.coluna(0))
            End If
        End With
        traducao = Nothing
    End Sub
End Class
