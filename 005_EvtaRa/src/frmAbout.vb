''' <summary>
''' Shows the About dialog: the constructor replaces the designer texts with translated ones, and
''' the Load handler uses the shared value versao to choose which labels are visible and whether the
''' detail labels are filled from usuario, empresa, endereco and endereco2.
''' </summary>
Public Class frmAbout
    ''' <summary>
    ''' traduz must run after InitializeComponent, since it writes to controls that only exist once
    ''' that call has created them.
    ''' </summary>
    Sub New()

        ' Chamada exigida pelo Windows Form Designer.
        InitializeComponent()
        ' Adicionar qualquer inicialização depois da chamada InitializeComponent().
        traduz()

    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With versao 0, all three edition labels are hidden and the four detail labels are filled
        ' and shown.
        If versao = 0 Then
            lbEVA.Visible = False
            lbEvaluation.Visible = False
            lbEducational.Visible = False
            lbNome.Text = usuario
            lbNome.Visible = True
            lbEmpresa.Text = empresa
            lbEmpresa.Visible = True
            lbEndereco.Text = endereco
            lbEndereco.Visible = True
            lbCep.Text = endereco2
            lbCep.Visible = True

        ElseIf versao = 1 Then
            ' Same as versao 0, except that lbEducational keeps its designer visibility.
            lbEVA.Visible = False
            lbEvaluation.Visible = False
            lbNome.Text = usuario
            lbNome.Visible = True
            lbEmpresa.Text = empresa
            lbEmpresa.Visible = True
            lbEndereco.Text = endereco
            lbEndereco.Visible = True
            lbCep.Text = endereco2
            lbCep.Visible = True
        Else
            ' Any other versao value leaves the detail labels as designed and hides only
            ' lbEducational.
            lbEducational.Visible = False
        End If
    End Sub
    Public Sub traduz()
        Dim tra As New Traducao(5)
        With tra
            ' Rows 0 to 7 each supply one text, read from column coluna(0); if ok is False, every
            ' designer text stays unchanged.
            If .ok = True Then
                Label2.Text = .Linhas(0).Item(.coluna(0))
                Label3.Text = .Linhas(1).Item(.coluna(0))
                lbId.Text = .Linhas(2).Item(.coluna(0))
                btOK.Text = .Linhas(3).Item(.coluna(0))
                lbEVA.Text = .Linhas(4).Item(.coluna(0))
                lbEvaluation.Text = .Linhas(5).Item(.coluna(0))
                lbEducational.Text = .Linhas(6).Item(.coluna(0))
                Me.Text = .Linhas(7).Item(.coluna(0))
            End If
        End With
        tra = Nothing
    End Sub
End Class
