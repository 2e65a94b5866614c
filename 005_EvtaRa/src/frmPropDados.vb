' A dialog for choosing a display style from a list, with a button image previewing each choice.
' Apply and OK copy the chosen index into stilo and call apliction on the owning frmDados, which
' is picked up when the form loads. Cancel closes without applying. Captions are translated when
' the form is built, and OK and Apply are disabled whenever no item in ch would stay checked.
Option Strict Off
Option Explicit On 

Public Class frmPropDados
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        traduz()
    End Sub

    Public stilo As Integer
    Public ok As Boolean = False
    Private frmDados As frmDados

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        aplicar()
        Me.Close()
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ok = False
        Me.Close()
    End Sub
    Private Sub frmPropDados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' stilo must be set before showing. Setting the index raises SelectedIndexChanged, which
        ' updates the preview image.
        lbxStilos.SelectedIndex = stilo
        ' With Option Strict Off this is an implicit conversion, so the form must be shown with a
        ' frmDados owner.
        Me.frmDados = Me.Owner
    End Sub
    Private Sub lbxStilos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxStilos.SelectedIndexChanged
        ' The image list order must match the order of the list items.
        btPic.ImageIndex = lbxStilos.SelectedIndex
    End Sub
    Private Sub btApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btApply.Click
        aplicar()
    End Sub
    Private Sub aplicar()
        ' stilo is written first so that the owner sees the new value when it is called.
        stilo = lbxStilos.SelectedIndex
        frmDados.apliction()
    End Sub
    Public Sub traduz()
        Dim tra As New Traducao(36)
        With tra
            ' If the translation did not load, the designer texts stay. Rows 0 to 14 map to the
            ' controls in a fixed order.
            If .ok Then
                Me.Text = .Linhas(0)(.coluna(0))
                tb1.Text = .Linhas(1)(.coluna(0))
                tp2.Text = .Linhas(2)(.coluna(0))
                cbReadOnly.Text = .Linhas(3)(.coluna(0))
                cbColumnHeader.Text = .Linhas(4)(.coluna(0))
                cbRowHeader.Text = .Linhas(5)(.coluna(0))
                lbColunas.Text = .Linhas(6)(.coluna(0))
                btOK.Text = .Linhas(7)(.coluna(0))
                btApply.Text = .Linhas(8)(.coluna(0))
                btCancel.Text = .Linhas(9)(.coluna(0))
                lbxStilos.Items(0) = .Linhas(10)(.coluna(0))
                lbxStilos.Items(1) = .Linhas(11)(.coluna(0))
                lbxStilos.Items(2) = .Linhas(12)(.coluna(0))
                lbxStilos.Items(3) = .Linhas(13)(.coluna(0))
                GroupBox1.Text = .Linhas(14)(.coluna(0))
            End If
        End With
        tra = Nothing
    End Sub

    Private Sub ch_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ch.ItemCheck
        Dim i As Integer
        ' ItemCheck fires before the state changes, so CheckedItems.Count is still the old count
        ' and i adds the pending change. For example, unchecking the only checked item gives 1 +
        ' -1 = 0, which disables the buttons.
        If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then
            i = 1
        ElseIf e.CurrentValue = CheckState.Checked And e.NewValue = CheckState.Unchecked Then
            i = -1
        End If
        If ch.CheckedItems.Count + i = 0 Then
            btOK.Enabled = False
            btApply.Enabled = False
        Else
            btOK.Enabled = True
            btApply.Enabled = True
        End If
    End Sub

End Class
