''' <summary>
''' Dialog whose captions are translated on construction, reporting through ok whether the user
''' accepted.
''' </summary>
Public Class splashTraducao
    ''' <summary>
    ''' ok starts True, so closing the form without pressing either button reads as acceptance.
    ''' </summary>
    Public ok As Boolean = True
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        traduz()

    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ok = True
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ok = False
        Me.Close()
    End Sub
    Public Sub traduz()
        Dim tab As New Traducao(32)
        With tab
            If .ok Then
                ' Rows are read by position for form 32: row 0 is the title, row 1 the OK caption,
                ' row 2 the Cancel caption.
                Me.Text = .Linhas(0).Item(.coluna(0))
                btOK.Text = .Linhas(1).Item(.coluna(0))
                btCancel.Text = .Linhas(2).Item(.coluna(0))
            End If
        End With
        tab = Nothing
    End Sub
End Class
