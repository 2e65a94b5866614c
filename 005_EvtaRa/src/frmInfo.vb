' A dialog listing field/value pairs that keeps its size and column widths across openings, saving
' them to variables held outside the form on close and reapplying them on load, and takes its
' captions from Traducao(13).
Option Strict Off
Option Explicit On
Partial Public Class frmInfo

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        traduz()
    End Sub

    Private Sub bt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt.Click
        Me.Close()
    End Sub

    Private Sub frmInfo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' These values outlive the form, so the next instance's Load restores this size and these
        ' column widths.
        alturaInfo = Me.Height
        larguraInfo = Me.Width
        coluna1Info = Me.ListView1.Columns(0).Width
        coluna2Info = Me.ListView1.Columns(1).Width

    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = alturaInfo
        Me.Width = larguraInfo
        Me.ListView1.Columns(0).Width = coluna1Info
        Me.ListView1.Columns(1).Width = coluna2Info
    End Sub
    Private time As Integer = 0

    Sub traduz()
        Dim t As New Traducao(13)

        With t
            ' If the translation did not load, the designer captions stay; otherwise rows 0 to 2
            ' supply both headers and the title.
            If .ok Then
                Me.ColumnHeaderField.Text = .Linhas(0)(.coluna(0))
                Me.ColumnHeaderValue.Text = .Linhas(1)(.coluna(0))
                Me.Text = .Linhas(2)(.coluna(0))
            End If

        End With
    End Sub
End Class
