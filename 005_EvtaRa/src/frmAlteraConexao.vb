' Dialog for pointing an existing connection at a new folder, which must exist, hold at least one
' .shp file and not already be the path of another entry in mdlGlobal.pconexao. After the form
' closes, the caller reads ok, which is True only when OK passes both ehValido and naoExiste. The
' caller sets qualquee to the index of the connection being edited, so the duplicate check skips
' that entry. Messages start as English text and are replaced when the translation loads.
Partial Public Class frmAlteraConexao
    Inherits System.Windows.Forms.Form
    Public ok As Boolean
    Public qualquee As Integer
    ''' <summary>
    ''' Message box texts: index 0 is the title and indexes 1 to 6 are the bodies.
    ''' </summary>
    Public msg(6) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must run before traduz, so the English defaults remain whenever the translation does not
        ' load.
        iniciaMensagens()
        traduz()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowse.Click
        fbd.SelectedPath = txtNew.Text
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The folder picker accepts only a folder with at least one .shp file; otherwise the
            ' text box keeps its previous value.
            Dim s() As String = IO.Directory.GetFiles(fbd.SelectedPath, "*.shp")
            Dim r As Integer = s.Length
            If r > 0 Then
                txtNew.Text = fbd.SelectedPath
            Else
                MsgBox(msg(1), 48, msg(0))
            End If
        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        If ehValido() Then
            Dim r As Integer = naoExiste()
            If r = 0 Then
                Me.ok = True
                Me.Close()
            ElseIf r = 1 Then
                Me.ok = False
                MsgBox(msg(2), 48, msg(0))
            End If
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ' Choosing Cancel in the confirmation keeps the dialog open; OK closes it with ok False.
        If MsgBox(msg(3), MsgBoxStyle.OKCancel) = MsgBoxResult.Cancel Then
        Else
            Me.ok = False
            Me.Close()

        End If
    End Sub
    Private Function ehValido() As Boolean
        ' The global is set before any check, so it holds the typed text even when validation
        ' fails; a malformed path makes DirectoryInfo throw, and the exception message is shown.
        mdlGlobal.pathconection = txtNew.Text
        If mdlGlobal.pathconection = "" Then
            MsgBox(msg(6), 48, msg(0))
            Return False
        End If
        Dim di As IO.DirectoryInfo
        Try
            di = New IO.DirectoryInfo(txtNew.Text)
        Catch r As Exception
            MsgBox(r.Message, 16)
            Return False
        End Try
        If di.Exists Then
            Dim s() As String = IO.Directory.GetFiles(txtNew.Text, "*.shp")
            Dim r As Integer = s.Length
            If r > 0 Then
                Return True
            Else
                MsgBox(msg(4), 48, msg(0))
                Return False
            End If
        Else
            MsgBox(msg(5), 48, msg(0))
            Return False
        End If
    End Function
    Private Function naoExiste() As Integer
        Dim a As Integer = 0
        Dim f As Integer = 0
        ' Returns 1 at the first other entry whose Path equals the text, and 0 if there is none;
        ' for example, with qualquee = 1, matching pconexao(1).Path still returns 0, while
        ' matching pconexao(2).Path returns 1.
        While (a < mdlGlobal.contaconexao)
            If txtNew.Text = mdlGlobal.pconexao(a).Path Then
                If qualquee <> a Then
                    f = 1
                    Return f
                End If
            End If
            a += 1
        End While
        f = 0
        Return f
    End Function
    Public Sub traduz()
        Dim T As New Traducao(6)
    
    With T
      If .ok Then
        msg(0) = .Linhas(0)(.coluna(0))
        msg(1) = .Linhas(1)(.coluna(0))
        msg(2) = .Linhas(2)(.coluna(0))
        msg(3) = .Linhas(3)(.coluna(0))
        msg(4) = .Linhas(4)(.coluna(0))
        msg(5) = .Linhas(5)(.coluna(0))
        ' msg(6) comes from row 14, after the rows 6 to 13 used for the labels and buttons.
        msg(6) = .Linhas(14)(.coluna(0))
        lbAtual.Text = .Linhas(6)(.coluna(0))
        lbNew.Text = .Linhas(7)(.coluna(0))
        btOK.Text = .Linhas(8)(.coluna(0))
        btBrowse.Text = .Linhas(9)(.coluna(0))
        lbName.Text = .Linhas(10)(.coluna(0))
        lbConnection.Text = .Linhas(11)(.coluna(0))
        btCancel.Text = .Linhas(12)(.coluna(0))
        Me.Text = .Linhas(13)(.coluna(0))
      End If
    End With

    End Sub
    Public Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "There is no Shapefile in the selected folder"
        msg(2) = "There is already a Connection with this folder"
        msg(3) = "Do you realy want to lose the connection?"
        msg(4) = "There is no Shapefile in the selected folder"
        msg(5) = "The selected folder does not exists"
        msg(6) = "Type a valid Connection name"
    End Sub

End Class
