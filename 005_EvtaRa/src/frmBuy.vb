' Small informational window: OK closes it, Buy opens a web page through abrirNoSistema, and
' traduz, called from the constructor, replaces the two button texts and the title with rows 0 to
' 2 of the translation when it loads.
Partial Public Class frmBuy
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        traduz()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub btBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBuy.Click
        abrirNoSistema("http://www.vendor.example/viewer")
    End Sub
    Public Sub traduz()
        Dim T As New Traducao(33)
        With T
            If .ok Then
                btOK.Text = .Linhas(0)(.coluna(0))
                btBuy.Text = .Linhas(1)(.coluna(0))
                Me.Text = .Linhas(2)(.coluna(0))
            End If
        End With

    End Sub
End Class
