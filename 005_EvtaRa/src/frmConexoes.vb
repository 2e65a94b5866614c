''' <summary>
''' Lets the user pick shapefiles from one of the global connection folders held in pconexao and
''' hands the choice back through public fields. Each folder's *.shp files are listed, and each file
''' is test-loaded into a MapObjectsLT2 MapLayer so that unusable ones get a suffix from msg.
''' Callers read ok, duplo, arquivo and listinha after the form closes. Apply instead adds the
''' selected layers straight to the map form at frmMapa(indice) through the shared globals
''' numeroConexao and path. The constructor sets default messages before traduz, so translated text
''' replaces them.
''' </summary>
Public Class frmConexoes
    Public indice As Integer
    Public arquivo As String
    Public ok As Boolean
    Public duplo As Boolean
    Private arquivos() As String
    Public listinha() As String
    Public msg(1) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        iniciaMensagens()
        traduz()
    End Sub

    Private Sub frmConexoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nome As String
        Dim tamanho As Integer
        tamanho = contaconexao - 1
        Dim indice As Integer
        ListBoxFolders.Items.Clear()
        For indice = 0 To tamanho
            ListBoxFolders.Items.Add(pconexao(indice).Name)
        Next indice

        ' Each file adds exactly one list item (valid, disabled or failed), so ListBoxFile item i
        ' always matches arquivos(i); the double-click handler and listar depend on this.
        arquivos = System.IO.Directory.GetFiles(pconexao(0).Path, "*.shp")
        If Not IsNothing(arquivos) Then
            ListBoxFile.Items.Clear()
            ' The loop variable is the public field arquivo, so it holds the last scanned path
            ' until a double-click sets it again.
            For Each arquivo In arquivos
                Dim mlayer As New MapObjectsLT2.MapLayer
                nome = IO.Path.GetFileNameWithoutExtension(arquivo)
                Try
                    mlayer.File = arquivo
                    nome = IO.Path.GetFileNameWithoutExtension(arquivo)
                    If mlayer.Valid = True Then
                        ListBoxFile.Items.Add(nome)
                    Else
                        ListBoxFile.Items.Add(nome & msg(0))
                    End If
                Catch ex As Exception
                    ListBoxFile.Items.Add(nome & msg(1))
                End Try
                mlayer = Nothing
            Next

            ' Setting the index fires ListBoxFolders_SelectedIndexChanged, which rebuilds the file
            ' list for connection 0.
            ListBoxFolders.SelectedIndex = 0
            If ListBoxFile.Items.Count > 0 Then
                ListBoxFile.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' ok = False tells the caller the dialog was cancelled.
        ok = False
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Call listar()
        Me.Close()
    End Sub

    Private Sub ListBoxFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxFile.DoubleClick
        ok = True
        duplo = True
        ' Hands back the full path of the single double-clicked file; duplo marks this path as
        ' opposed to the multi-select result in listinha.
        arquivo = arquivos(ListBoxFile.SelectedIndex)
        Me.Close()
    End Sub

    Private Sub ListBoxFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFolders.SelectedIndexChanged
        Dim nome As String
        Dim index As Integer
        index = ListBoxFolders.SelectedIndex
        arquivos = System.IO.Directory.GetFiles(pconexao(index).Path, "*.shp")
        If Not IsNothing(arquivos) Then
            ListBoxFile.Items.Clear()
            For Each arquivo In arquivos
                Dim mlayer As New MapObjectsLT2.MapLayer
                nome = IO.Path.GetFileNameWithoutExtension(arquivo)
                Try
                    mlayer.File = arquivo
                    nome = IO.Path.GetFileNameWithoutExtension(arquivo)
                    If mlayer.Valid = True Then
                        ListBoxFile.Items.Add(nome)
                    Else
                        ListBoxFile.Items.Add(nome & msg(0))
                    End If
                Catch ex As Exception
                    ListBoxFile.Items.Add(nome & msg(1))
                End Try
                mlayer = Nothing
            Next
        End If
        If ListBoxFile.Items.Count > 0 Then
            ListBoxFile.SelectedIndex = 0
        End If
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        Dim indice As Integer

        Call listar()
        For indice = 0 To listinha.Length - 1
            ' addlayer takes its input from the globals numeroConexao and path, so both are set
            ' before every call.
            numeroConexao = ListBoxFolders.SelectedIndex
            path = listinha(indice)
            mdlGlobal.frmMapa(Me.indice).Legenda1.addlayer()
        Next indice
        ' The legend is refreshed and the map activated once, after all layers are added.
        mdlGlobal.frmMapa(Me.indice).Legenda1.iniciar2()
        mdlGlobal.frmMapa(Me.indice).ativacao()
    End Sub

    Private Sub listar()
        Dim tamanho As Integer
        ok = True
        duplo = False
        tamanho = ListBoxFile.Items.Count
        Dim i As Integer
        Dim j As Integer

        ' Collects the indices of the selected items in list order. For example, with five files
        ' and items 1 and 3 selected, temp becomes {1,3} and listinha becomes {arquivos(1),
        ' arquivos(3)}. With nothing selected, both arrays are declared with upper bound -1, so
        ' listinha is empty.
        Dim temp(ListBoxFile.SelectedItems.Count - 1) As Integer
        While i < tamanho
            If ListBoxFile.GetSelected(i) Then
                temp(j) = i
                j += 1
            End If
            i = i + 1
        End While
        i = 0
        j = 0
        Dim arquivosTemp(ListBoxFile.SelectedItems.Count - 1) As String
        While i < ListBoxFile.SelectedItems.Count
            arquivosTemp(i) = arquivos(temp(i))
            i += 1
        End While
        listinha = arquivosTemp
    End Sub

    ''' <summary>
    ''' These defaults stay in use when the translation table cannot be loaded.
    ''' </summary>
    Public Sub iniciaMensagens()
        msg(0) = " (Disable)"
        msg(1) = " (Failed)"
    End Sub

    Public Sub traduz()
        Dim tradu As Traducao
        tradu = New Traducao(8)
        With tradu
            ' Only when the table loaded are rows 0 to 7 applied, in order, to the two suffixes,
            ' the two labels, the three buttons and the window title, all taken from the column
            ' given by coluna(0).
            If .ok Then
                msg(0) = .Linhas(0).Item(.coluna(0))
                msg(1) = .Linhas(1).Item(.coluna(0))
                Label1.Text = .Linhas(2).Item(.coluna(0))
                Label2.Text = .Linhas(3).Item(.coluna(0))
                ButtonOK.Text = .Linhas(4).Item(.coluna(0))
                ButtonCancel.Text = .Linhas(5).Item(.coluna(0))
                ButtonApply.Text = .Linhas(6).Item(.coluna(0))
                Me.Text = .Linhas(7).Item(.coluna(0))
            End If
        End With
        tradu = Nothing
    End Sub

End Class
