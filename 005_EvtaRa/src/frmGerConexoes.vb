''' <summary>
''' Dialog that lists the global connections pconexao, counted by contaconexao, by name and path,
''' and lets the user add, edit, rename in place and remove them. iniciar rebuilds the list from
''' those globals and runs after every change; the action buttons are then disabled until a new
''' selection enables them again. Edit and remove first scan every layer of every open map (frmMapa,
''' counted by contamapa) and refuse with a message if any layer path matches the connection's path.
''' The constructor calls iniciaMensagens before traduz so translated messages overwrite the English
''' defaults.
''' </summary>
Public Class frmGerConexoes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        iniciaMensagens()
        traduz()
    End Sub
    Public ok As Boolean
    Public labeleditando As String
    ''' <summary>
    ''' Slots 0 to 10 exist but only 0 to 3 are filled; msg(0) is the message box title.
    ''' </summary>
    Public msg(10) As String

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub frmGerConexoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniciar()
        ButtonRemove.Enabled = False
        ButtonRename.Enabled = False
    End Sub
    Public Sub iniciar()
        Dim x As Integer
        Dim conta As Integer
        ListViewConection.Items.Clear()

        ' With no connections the fill loop is skipped and only Remove is disabled here.
        conta = contaconexao
        If conta = 0 Then
            ButtonRemove.Enabled = False
            Exit Sub
        Else
            ButtonRemove.Enabled = True
        End If
        For x = 0 To conta - 1
            ' Items are added in array order, so an item's Index equals its pconexao index, which
            ' editing, renaming and removal rely on.
            ListViewConection.Items.Add(pconexao(x).Name)
            ListViewConection.Items.Item(x).SubItems.Add(pconexao(x).Path)
        Next
    End Sub


    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRename.Click
        Dim edt As frmConexao
        Dim x As Integer
        Dim y As Integer
        x = ListViewConection.SelectedItems.Item(0).Index

        For y = 0 To contamapa - 1

            ' The map's layer count bounds the ptema index, so ptema entries are matched by layer
            ' position.
            For z = 0 To mdlGlobal.frmMapa(y).Map1.Layers.Count - 1


                If pconexao(x).Path = mdlGlobal.frmMapa(y).ptema(z).Path Then
                    ' Style 48 shows the exclamation icon.
                    MsgBox(msg(1), 48, msg(0))
                    Exit Sub
                End If
            Next
        Next

        edt = New frmConexao
        edt.Nome = pconexao(x).Name
        edt.Path = pconexao(x).Path
        ' qualquee gets the array index here, while btNew_Click passes -1 and sets no name or
        ' path.
        edt.qualquee = x
        edt.nova = False
        edt.ShowDialog()
        ' ShowDialog blocks, so the list is rebuilt only after frmConexao closes.
        iniciar()
        ButtonRemove.Enabled = False
        ButtonRename.Enabled = False
    End Sub

    Private Sub ListViewConection_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListViewConection.AfterLabelEdit
        Dim x As Integer
        ' A label edit that ends without a change gives Nothing, which also equals "" in Visual
        ' Basic, so that case is cancelled here too.
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' For example " Base", with a leading space, or a 51-character name is rejected.
        If e.Label.Chars(0) = " " Or e.Label.Length > 50 Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' Every name is compared, including the edited item's own, so entering its current name
        ' again shows the duplicate message.
        For x = 0 To contaconexao - 1
            If e.Label = pconexao(x).Name Then
                MsgBox(msg(2) & e.Label, 48, msg(0))
                e.CancelEdit = True
                Exit Sub
            End If
        Next
        pconexao(e.Item).Name = e.Label
        mdlGlobal.Arquivo.salvarsimnao = True
        iniciar()
        ButtonRemove.Enabled = False
        ButtonRename.Enabled = False

    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        Dim x As Integer
        Dim y As Integer
        Dim contaa As Integer
        x = ListViewConection.SelectedItems.Item(0).Index

        ' After iniciar, the item count equals contaconexao.
        contaa = ListViewConection.Items.Count

        For y = 0 To contamapa - 1

            For z = 0 To mdlGlobal.frmMapa(y).Map1.Layers.Count - 1


                If pconexao(x).Path = mdlGlobal.frmMapa(y).ptema(z).Path Then
                    MsgBox(msg(3), 48, msg(0))
                    Exit Sub
                End If
            Next
        Next

        ' Example: with contaa = 5 and x = 1, the else loop copies slots 2 to 5 into 1 to 4; with
        ' 99 items the loop stops one earlier and slot 99 receives a new Conection.
        If contaa = 99 Then
            Do While x < contaa - 1
                pconexao(x) = pconexao(x + 1)
                x = x + 1
            Loop
            pconexao(99) = New Conection
        Else
            Do While x < contaa
                pconexao(x) = pconexao(x + 1)
                x = x + 1
            Loop
        End If
        ' Lowering the count keeps the last shifted slot out of the rebuilt list.
        contaconexao = contaconexao - 1
        iniciar()
        ButtonRemove.Enabled = False
        ButtonRename.Enabled = False
    End Sub
    Private Sub ListViewConection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewConection.SelectedIndexChanged
        If ListViewConection.SelectedItems.Count = 0 Then
            ButtonRemove.Enabled = False
            ButtonRename.Enabled = False
        Else
            ButtonRemove.Enabled = True
            ButtonRename.Enabled = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' English defaults, kept when traduz finds no translation.
    ''' </summary>
    Public Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "You cannot edit a connection that is being used"
        msg(2) = "There is already a Connection named "
        msg(3) = "You cannot remove a connection that is being used"
    End Sub


    Public Sub traduz()

        Dim trad As New Traducao(11)
        With trad
            If .ok = True Then
                msg(0) = .linhas(0)(.coluna(0))
                msg(1) = .linhas(1)(.coluna(0))
                ' A space is appended because msg(2) is joined directly to the name in the
                ' duplicate message.
                msg(2) = .linhas(2)(.coluna(0)) & " "
                msg(3) = .linhas(3)(.coluna(0))

                ButtonRename.Text = .linhas(4)(.coluna(0))
                ButtonRemove.Text = .linhas(5)(.coluna(0))
                ButtonClose.Text = .linhas(6)(.coluna(0))
                ColumnHeaderName.Text = .linhas(7)(.coluna(0))
                ColumnHeaderPath.Text = .linhas(8)(.coluna(0))
                Me.Text = .linhas(9)(.coluna(0))
                btNew.Text = .linhas(10)(.coluna(0))

            End If
        End With
    End Sub

    ''' <summary>
    ''' The dialog receives -1 as its index and no name or path; the list is refreshed after it
    ''' closes.
    ''' </summary>
    Private Sub btNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.Click
        Dim edt As New frmConexao
        edt.qualquee = -1
        edt.ShowDialog()
        iniciar()
        ButtonRemove.Enabled = False
        ButtonRename.Enabled = False
    End Sub
End Class
