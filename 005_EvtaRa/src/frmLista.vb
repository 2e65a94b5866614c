Option Strict Off
Option Explicit On
''' <summary>
''' Lists, in ListBox1, the files that could not be loaded when a workspace was opened. The caller
''' fills the list before showing the form.
''' </summary>
Public Class frmLista

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        traduz()
    End Sub

    Sub traduz()
        Dim t As New Traducao(15)
        With t
            If .ok Then
                Label1.Text = .Linhas(0).Item(.coluna(0))
                ButtonOK.Text = .Linhas(1).Item(.coluna(0))
                Me.Text = .Linhas(2).Item(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
End Class
