''' <summary>
''' Search dialog that works through the form that owns it: Find and Find Next each copy the text
''' box into the owner's busca field, call the owner's Localiza on its dgDados grid and com value
''' with 0 or 1 and the cbUpper check state, then reset the owner's cursor. The nosso reference is
''' only set in Load, so the dialog must be shown with a frmDados owner.
''' </summary>
Public Class frmFind
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Captions are replaced only after InitializeComponent has created the controls.
        traduz()

    End Sub
    Dim nosso As frmDados

    Private Sub btFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFind.Click
        nosso.busca = tb.Text
        nosso.Localiza(nosso.dgDados, nosso.com, nosso.busca, 0, cbUpper.Checked)
        nosso.Cursor = Cursors.Default
    End Sub

    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the owner is not a frmDados, this conversion fails at run time.
        nosso = Me.Owner
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    Private Sub btFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFindNext.Click
        nosso.busca = tb.Text
        ' Same call as Find except the fourth argument is 1 instead of 0.
        nosso.Localiza(nosso.dgDados, nosso.com, nosso.busca, 1, cbUpper.Checked)
        nosso.Cursor = Cursors.Default
    End Sub
#End Region
    Public Sub traduz()

        Dim trad As New Traducao(35)
        With trad
            ' When the translation is not ok, the designer captions stay.
            If .ok = True Then
                'Traducao do titulo
                Me.Text = .linhas(0)(.coluna(0))
                cbUpper.Text = .linhas(1)(.coluna(0))
                btFind.Text = .linhas(2)(.coluna(0))
                btFindNext.Text = .linhas(3)(.coluna(0))
                btClose.Text = .linhas(4)(.coluna(0))
            End If
        End With
    End Sub
End Class
