Option Strict Off
Option Explicit On
''' <summary>
''' The properties of an image layer. The caller fills the file name, the extent labels, the check
''' boxes and the transparent colour, and sets indice (the map) and indicedomomento (the theme).
''' OK writes them back to the layer and sets ok.
''' </summary>
Public Class frmImageProp
    Public indice As Integer
    Public indicedomomento As Integer
    Public ok As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        traduz()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The colour can be picked only while transparency is on.
        Button4.Enabled = CheckBox2.Checked
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dlg As New ColorDialog
        dlg.Color = Button4.BackColor
        If dlg.ShowDialog() = DialogResult.OK Then
            Button4.BackColor = dlg.Color
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With mdlGlobal.frmMapa(indice).ptema(indicedomomento).pImagem
            .Transparent = CheckBox2.Checked
            .TransparentColor = Convert.ToUInt32(ColorTranslator.ToOle(Button4.BackColor))
            .UpdateWhileDrawing = CheckBox1.Checked
        End With
        mdlGlobal.Arquivo.salvarsimnao = True
        mdlGlobal.frmMapa(indice).habilitaSalvar()
        ok = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ok = False
        Me.Close()
    End Sub

    Sub traduz()
        Dim t As New Traducao(12)
        With t
            If .ok Then
                GroupBox1.Text = .Linhas(0).Item(.coluna(0))
                Label2.Text = .Linhas(1).Item(.coluna(0))
                Label3.Text = .Linhas(2).Item(.coluna(0))
                Label4.Text = .Linhas(3).Item(.coluna(0))
                Label5.Text = .Linhas(4).Item(.coluna(0))
                CheckBox1.Text = .Linhas(5).Item(.coluna(0))
                CheckBox2.Text = .Linhas(6).Item(.coluna(0))
                Button1.Text = .Linhas(7).Item(.coluna(0))
                Button2.Text = .Linhas(8).Item(.coluna(0))
                Me.Text = .Linhas(9).Item(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
End Class
