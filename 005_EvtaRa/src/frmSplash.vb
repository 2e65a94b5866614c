''' <summary>
''' A splash screen whose content depends on the global versao. For 0 and 1 it shows usuario and
''' empresa and hides the evaluation labels and the OK button. Otherwise it shows the OK button.
''' Translated label texts are set in the constructor, before Load runs.
''' </summary>
Public Class frmSplash
    ''' <summary>
    ''' Counts timer ticks. The form closes on the tick after this reaches 20, so on the 21st tick.
    ''' </summary>
    Dim time As Integer = 0

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' When versao is 2 the timer never closes the form, and the OK button stays visible to
        ' close it.
        If versao <> 2 Then
            If time < 20 Then
                time += 1
            Else
                Timer1.Enabled = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If versao = 0 Then
            lbEVA.Visible = False
            lbEvaluation.Visible = False
            lbEducational.Visible = False
            btOK.Visible = False
            lbNome.Text = usuario
            lbNome.Visible = True
            lbEmpresa.Text = empresa
            lbEmpresa.Visible = True
        ElseIf versao = 1 Then
            lbEVA.Visible = False
            lbEvaluation.Visible = False
            btOK.Visible = False
            lbNome.Text = usuario
            lbNome.Visible = True
            lbEmpresa.Text = empresa
            lbEmpresa.Visible = True
        Else
            lbEducational.Visible = False
        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        traduz()
    End Sub
    Sub traduz()
        Dim trad As New Traducao(22)
        With trad
            ' If the translation is not ok, the designer texts remain.
            If .ok Then
                Label3.Text = .Linhas(0)(.coluna(0))
                lbId.Text = .Linhas(1)(.coluna(0))
                Label2.Text = .Linhas(2)(.coluna(0))

                lbEducational.Text = .Linhas(3)(.coluna(0))
                lbEvaluation.Text = .Linhas(4)(.coluna(0))

                lbEVA.Text = .Linhas(5)(.coluna(0))
                btOK.Text = .Linhas(6)(.coluna(0))
            End If
        End With
        trad = Nothing
    End Sub

End Class
