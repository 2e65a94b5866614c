' Creates or edits one entry in the shared pconexao array, which pairs a folder holding shapefiles
' with a unique connection name. Before showing the form, the caller sets nova, and for an edit
' also Path, Nome and qualquee; Load then fills the text boxes from these values or from defaults.
' OK and Apply both run ehValido and then naoExiste, write the entry, and set
' Arquivo.salvarsimnao. OK also closes the form, while Apply keeps it open.
Option Explicit On

Imports System.IO
Partial Public Class frmConexao

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' iniciaMensagens must run before traduz, because traduz replaces the English defaults
        ' only when its table loads; otherwise the defaults stay in use.
        Me.iniciaMensagens()
        Me.traduz()
    End Sub

    Public indice As Integer
    Public nova As Boolean = True
    Public Nome As String
    Public Path As String
    ''' <summary>
    ''' Index of the entry overwritten when nova is False; naoExiste also skips this index so an
    ''' edited entry does not clash with itself.
    ''' </summary>
    Public qualquee As Integer
    ''' <summary>
    ''' Becomes True only when OK stores an entry; Cancel and the connection-limit branch leave it
    ''' False.
    ''' </summary>
    Public ok As Boolean
    ''' <summary>
    ''' Holds 19 strings, indexes 0 to 18; msg(0) is the title of every message box.
    ''' </summary>
    Public msg(18) As String
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.ok = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The empty-name test must come before Text(0), because indexing an empty string would throw.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'verificar primeira coisa
        If Me.TextBoxName.Text = "" Then
            MsgBox(Me.msg(1), MsgBoxStyle.Exclamation, Me.msg(0))
            Exit Sub
        ElseIf Me.TextBoxName.Text(0) = " " Then
            MsgBox(Me.msg(2), MsgBoxStyle.Exclamation, Me.msg(0))
            Exit Sub

        ElseIf Me.TextBoxName.Text.Length > 50 Then
            MsgBox(Me.msg(3), MsgBoxStyle.Exclamation, Me.msg(0))
            Exit Sub
        Else
            ' ehValido shows its own message when it fails, so a False result simply ends the
            ' handler silently.
            If Me.ehValido = True Then
                Dim va As Integer
                ' va is 0 when there is no clash, 1 when another entry already uses this folder,
                ' and 2 when another entry already uses this name.
                va = Me.naoExiste
                If va = 0 Then
                    Me.ok = True
                    If Not Me.nova Then 'quando e edicao
                        pconexao(Me.qualquee).Path = Me.TextBoxFolder.Text
                        pconexao(Me.qualquee).Name = Me.TextBoxName.Text

                    Else 'quando e nova
                        ' New entries are appended at index contaconexao, which then grows by one;
                        ' for example, with 3 entries the new one goes to pconexao(3) and
                        ' contaconexao becomes 4. Once the count reaches 99, no more entries are
                        ' added.
                        If contaconexao < 99 Then
                            pconexao(contaconexao).Path = Me.TextBoxFolder.Text
                            pconexao(contaconexao).Name = Me.TextBoxName.Text
                            pconexao(contaconexao).Ativa = True
                            contaconexao = contaconexao + 1

                        Else
                            MsgBox(msg(4), MsgBoxStyle.Exclamation, msg(0))
                            Me.ok = False
                            Exit Sub
                        End If
                    End If
                    ' Flags the global data as changed so it can be saved later.
                    mdlGlobal.Arquivo.salvarsimnao = True
                    Me.Close()


                ElseIf va = 1 Then
                    MsgBox(Me.msg(5), MsgBoxStyle.Exclamation, Me.msg(0))

                    Exit Sub
                Else
                    MsgBox(Me.msg(6) + Me.TextBoxName.Text, MsgBoxStyle.Exclamation, Me.msg(0))
                    Exit Sub
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the folder browser at the last used folder when connections exist, otherwise at the
    ''' current directory. A folder is accepted only if it directly contains at least one .shp file,
    ''' since GetFiles here does not search subfolders.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If contaconexao <> 0 Then
            Me.FolderBrowserDialog1.SelectedPath = pathconection
        Else
            Me.FolderBrowserDialog1.SelectedPath = System.Environment.CurrentDirectory

        End If
        If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' pathconection is updated before the shapefile check, so the next browse starts here
            ' even if this folder is rejected.
            pathconection = Me.FolderBrowserDialog1.SelectedPath

            Dim ListaC As String() = Nothing
            Try
                ListaC = Directory.GetFiles(Me.FolderBrowserDialog1.SelectedPath, "*.shp")
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Dim contab As Integer = ListaC.Length
            If contab > 0 Then
                Me.TextBoxFolder.Text = Me.FolderBrowserDialog1.SelectedPath
            Else
                MsgBox(msg(7), MsgBoxStyle.Exclamation, msg(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a new connection it proposes a default name; with 2 existing entries, the proposed name
    ''' is msg(9) followed by "3". For an edit it loads Path and Nome and retitles the form.
    ''' </summary>
    Private Sub frmConexao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.nova = True Then
            'nova coneccao
            If contaconexao = 0 Then
                Me.TextBoxFolder.Text = System.Environment.CurrentDirectory
                Me.TextBoxName.Text = msg(8)
            Else
                Me.TextBoxFolder.Text = pathconection
                Me.TextBoxName.Text = msg(9) + CStr(contaconexao + 1)
            End If
        Else
            Me.TextBoxFolder.Text = Me.Path
            Me.TextBoxName.Text = Me.Nome
            Me.Text = Me.msg(10)
            pathconection = Me.Path

        End If

    End Sub

    ''' <summary>
    ''' Stores the entry like OK but keeps the form open, so several connections can be added in a
    ''' row.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If Me.TextBoxName.Text = "" Then
            MsgBox(Me.msg(11), MsgBoxStyle.Exclamation, Me.msg(0))
            Exit Sub
        ElseIf Me.TextBoxName.Text(0) = " " Then
            MsgBox(Me.msg(12), MsgBoxStyle.Exclamation, Me.msg(0))
            Exit Sub
        Else
            If Me.ehValido = True Then
                Dim va As Integer
                va = Me.naoExiste

                If va = 0 Then
                    If Not Me.nova Then 'quando e edicao
                        pconexao(Me.qualquee).Path = Me.TextBoxFolder.Text
                        pconexao(Me.qualquee).Name = Me.TextBoxName.Text
                        ' Refreshes the connection manager so the edited values appear there at
                        ' once.
                        mdlGlobal.frmGerConexoes.iniciar()
                    Else 'quando e nova
                        If contaconexao < 99 Then
                            pconexao(contaconexao).Path = Me.TextBoxFolder.Text
                            pconexao(contaconexao).Name = Me.TextBoxName.Text
                            pconexao(contaconexao).Ativa = True
                            contaconexao = contaconexao + 1
                            ' contaconexao now holds the new count, so after adding the 4th entry
                            ' the suggested next name ends in 5.
                            Me.TextBoxName.Text = msg(13) + CStr(contaconexao + 1)
                        Else
                            MsgBox(msg(14), MsgBoxStyle.Exclamation, msg(0))
                        End If
                    End If
                    mdlGlobal.Arquivo.salvarsimnao = True
                ElseIf va = 1 Then
                    MsgBox(Me.msg(15), MsgBoxStyle.Exclamation, Me.msg(0))
                    Exit Sub
                Else
                    MsgBox(Me.msg(16) + Me.TextBoxName.Text, MsgBoxStyle.Exclamation, Me.msg(0))
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the typed folder into pathconection first, so the browser reopens there even when
    ''' validation fails. The DirectoryInfo constructor throws on a malformed path, and Exists is
    ''' False for a missing folder. The function returns True only for an existing folder that
    ''' directly contains at least one .shp file.
    ''' </summary>
    Private Function ehValido() As Boolean
        pathconection = Me.TextBoxFolder.Text
        Dim dirInfo As DirectoryInfo
        Try
            dirInfo = New DirectoryInfo(Me.TextBoxFolder.Text)
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

        If dirInfo.Exists Then
            Dim ListaC As String() = Nothing
            Try
                ListaC = Directory.GetFiles(Me.TextBoxFolder.Text, "*.shp")
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
            Dim contab As Integer = ListaC.Length
            If contab > 0 Then
                ehValido = True
            Else

                MsgBox(Me.msg(17), MsgBoxStyle.Exclamation, Me.msg(0))
                ehValido = False
            End If
        Else
            MsgBox(Me.msg(18), MsgBoxStyle.Exclamation, Me.msg(0))
            ehValido = False
        End If
        dirInfo = Nothing
    End Function

    ''' <summary>
    ''' Scans filled entries 0 through contaconexao - 1 and stops at the first clash. Within each
    ''' entry the folder is tested before the name, so an entry matching both gives 1.
    ''' </summary>
    Private Function naoExiste() As Integer
        Dim i As Integer
        Dim resp As Integer
        resp = 0

        Dim loc As Integer

        i = 0
        loc = 0

        While i < contaconexao

            If Me.TextBoxFolder.Text = pconexao(i).Path Then
                If Me.qualquee <> i Then
                    resp = 1
                    Exit While
                End If
            End If
            If Me.TextBoxName.Text = pconexao(i).Name Then
                If Me.qualquee <> i Then
                    resp = 2
                    Exit While
                End If
            End If
            i = i + 1
        End While
        naoExiste = resp

    End Function
    ''' <summary>
    ''' English defaults, indexed as the handlers use them: 1 to 6 for OK, 11 to 16 for Apply, and
    ''' 17 and 18 for ehValido.
    ''' </summary>
    Sub iniciaMensagens()

        Me.msg(0) = "Error"
        Me.msg(1) = "Type a valid Connection name"
        Me.msg(2) = "Type a valid Connection name"
        Me.msg(3) = "The connection name length is too large"
        Me.msg(4) = "The limit of 100 connections was exceeded"
        Me.msg(5) = "There is already a Connection with this folder"
        Me.msg(6) = "There is already a Connection named "
        Me.msg(7) = "There is no Shapefile in the selected folder"
        Me.msg(8) = "Connection 1"
        Me.msg(9) = "Connection "
        Me.msg(10) = "Edit Connection"
        Me.msg(11) = "Type a valid Connection name"
        Me.msg(12) = "Type a valid Connection name"
        Me.msg(13) = "Connection "
        Me.msg(14) = "The limit of 100 connections was exceeded"
        Me.msg(15) = "There is already a Connection with this folder"
        Me.msg(16) = "There is already a Connection named "
        Me.msg(17) = "There is no Shapefile in the selected folder"
        Me.msg(18) = "The selected folder does not exists"
    End Sub
    ''' <summary>
    ''' Reads table 7 from Traducao. Rows 0 to 18 fill msg and rows 19 to 26 fill the captions, all
    ''' taken from column coluna(0). Rows 6, 9, 13 and 16 get a trailing space because a name or
    ''' number is appended after them. If .ok is False, nothing changes.
    ''' </summary>
    Sub traduz()

        Dim tr As Traducao

        tr = New Traducao(7)
        With tr
            If .ok Then
                Me.msg(0) = CStr(.Linhas(0)(.coluna(0)))
                Me.msg(1) = CStr(.Linhas(1)(.coluna(0)))
                Me.msg(2) = CStr(.Linhas(2)(.coluna(0)))
                Me.msg(3) = CStr(.Linhas(3)(.coluna(0)))
                Me.msg(4) = CStr(.Linhas(4)(.coluna(0)))
                Me.msg(5) = CStr(.Linhas(5)(.coluna(0)))
                Me.msg(6) = CStr(.Linhas(6)(.coluna(0)) & " ")
                Me.msg(7) = CStr(.Linhas(7)(.coluna(0)))
                Me.msg(8) = CStr(.Linhas(8)(.coluna(0)))
                Me.msg(9) = CStr(.Linhas(9)(.coluna(0)) & " ")
                Me.msg(10) = CStr(.Linhas(10)(.coluna(0)))

                Me.msg(11) = CStr(.Linhas(11)(.coluna(0)))
                Me.msg(12) = CStr(.Linhas(12)(.coluna(0)))
                Me.msg(13) = CStr(.Linhas(13)(.coluna(0)) & " ")
                Me.msg(14) = CStr(.Linhas(14)(.coluna(0)))
                Me.msg(15) = CStr(.Linhas(15)(.coluna(0)))
                Me.msg(16) = CStr(.Linhas(16)(.coluna(0)) & " ")
                Me.msg(17) = CStr(.Linhas(17)(.coluna(0)))
                Me.msg(18) = CStr(.Linhas(18)(.coluna(0)))



                Me.Button1.Text = CStr(.Linhas(19)(.coluna(0)))
                Me.Button2.Text = CStr(.Linhas(20)(.coluna(0)))
                Me.Label2.Text = CStr(.Linhas(21)(.coluna(0)))
                Me.Label1.Text = CStr(.Linhas(22)(.coluna(0)))
                Me.Button3.Text = CStr(.Linhas(23)(.coluna(0)))
                Me.ButtonApply.Text = CStr(.Linhas(24)(.coluna(0)))

                Me.Text = CStr(.Linhas(25)(.coluna(0)))
                Me.FolderBrowserDialog1.Description = CStr(.Linhas(26)(.coluna(0)))

            End If
        End With
        tr = Nothing

    End Sub


End Class
