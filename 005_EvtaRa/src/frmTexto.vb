Option Strict Off
Option Explicit On
''' <summary>
''' Asks for an annotation text, its size and its colour. After it closes, the caller reads ok,
''' texto, sizetext, r, g and b; they are set only when OK is pressed.
''' </summary>
Public Class frmTexto
    Public ok As Boolean = False
    Public texto As String
    Public sizetext As Integer
    Public r As Integer
    Public g As Integer
    Public b As Integer
    Public msg(1) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        iniciaMensagens()
        traduz()
    End Sub

    Private Sub btColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btColor.Click
        Dim dlg As New ColorDialog
        dlg.Color = pbColor.BackColor
        If dlg.ShowDialog() = DialogResult.OK Then
            pbColor.BackColor = dlg.Color
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If TextBox1.Text = "" Then
            MsgBox(msg(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, msg(0))
            Exit Sub
        End If
        texto = TextBox1.Text
        sizetext = nudSize.Value
        r = pbColor.BackColor.R
        g = pbColor.BackColor.G
        b = pbColor.BackColor.B
        ok = True
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ok = False
        Me.Close()
    End Sub

    Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "Type the text."
    End Sub

    Sub traduz()
        Dim t As New Traducao(27)
        With t
            If .ok Then
                msg(0) = .Linhas(0).Item(.coluna(0))
                msg(1) = .Linhas(1).Item(.coluna(0))
                Label1.Text = .Linhas(2).Item(.coluna(0))
                Label2.Text = .Linhas(3).Item(.coluna(0))
                btColor.Text = .Linhas(4).Item(.coluna(0))
                ButtonOK.Text = .Linhas(5).Item(.coluna(0))
                ButtonCancel.Text = .Linhas(6).Item(.coluna(0))
                Me.Text = .Linhas(7).Item(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
End Class
