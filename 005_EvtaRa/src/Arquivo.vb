' Keeps a map project as a Jet database file. Edits go through a working copy, molde_arq_temp.tpt,
' in the System folder under ProgramPath. The parameterless constructor resets that working copy
' to the blank template. The file constructor loads the user's .gmp into the working copy, reads
' it, and then resets the working copy to the template again. Saving empties the working copy's
' tables and calls gravaArquivo. It then copies the working copy beside the target as .tmp and
' moves it into place. Every instance shares the same working copy path, so each new instance
' overwrites it.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Text
Imports MapObjectsLT2


Partial Public Class Arquivo

    '*******************************************************************************
    '  Projeto
    '
    '  Arquivo                Arquivo.cls
    '  Descricao              (Super Classe) Abre ou cria o arquivo de mapas
    '********************************************************************************

    Public msg(12) As String

    Public PTemaCorrente As Arquivo.PTema
    Public PLabelCorrente As Arquivo.PLabel
    Public LabelRenderCorrente As Arquivo.LabelRender
    Public DotCorrente As Arquivo.Dot
    Public TematicoCorrente As Arquivo.Tematico
    Public nomeArquivo As String
    Public path As String
    Public Estado As Integer
    Public Largura As Integer
    Public Altura As Integer
    Public Mapa_Corrente As Integer
    Public Versao As String
    Public layoutToolbar As String
    ''' <summary>
    ''' Set to 0 by the parameterless constructor and to 1 by the constructor that loads an existing
    ''' file.
    ''' </summary>
    Public status As Integer
    Public salvarsimnao As Boolean
    Public BreakMoment As Double
    Public ok As Boolean = True
    Public arrayStatusTemas As ArrayList

    '------------------------------------------------------------------------------------------
    ' Descrição	: Cria a classe a partir do arquivo molde
    ' Retorno	:
    '------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()
        ok = True
        iniciaMensagens()
        traduz()
        ' A new, unnamed map starts from an empty working database because the blank template
        ' replaces whatever working copy was left behind.
        copiarMolde(ProgramPath & "\System\molde_arq.mld", ProgramPath & "\System\molde_arq_temp.tpt")
        Me.status = 0
        salvarsimnao = False
    End Sub

    '------------------------------------------------------------------------------------------
    ' Descrição	: Cria a classe com um arquivo
    ' Retorno	:
    '------------------------------------------------------------------------------------------
    Public Sub New(ByVal Principal As frmPrincipal, ByVal strPath As String, ByVal strArq As String)

        MyBase.New()
        ok = True
        iniciaMensagens()
        traduz()
        Me.status = 1
        salvarsimnao = False

        'Guarda o formulário principal
        Me.frmPrincipal = Principal

        ' Seta o diretório e o nome do arquivo default
        Me.path = strPath
        ' The file name is kept without extension. For path "C:\Mapas" and strArq "Rio", the file
        ' read is "C:\Mapas\Rio.gmp".
        Me.nomeArquivo = strArq

        ' Seta todos os atributos do arquivo com Valores iniciais
        Me.Estado = 0
        Me.Largura = 0
        Me.Altura = 0
        Me.X = 0
        Me.Y = 0
        Me.Mapa_Corrente = 0
        ' cria o arquivo
        Me.copiarMolde(path & "\" & strArq & ".gmp", ProgramPath & "\System\molde_arq_temp.tpt")
        Me.abrirArquivo()
        ' After reading, the working copy goes back to the blank template. A later gravarArquivo
        ' therefore starts from template tables and not from the file's original rows.
        copiarMolde(ProgramPath & "\System\molde_arq.mld", ProgramPath & "\System\molde_arq_temp.tpt")

    End Sub

    '------------------------------------------------------------------------------------------
    ' Descrição	: Copia o arquivo molde para a pasta do usuario
    ' Retorno	:
    '------------------------------------------------------------------------------------------
    Private Sub copiarMolde(ByVal origem As String, ByVal destino As String)
        Dim objArquivoInfo As FileInfo

        ' FileInfo.CopyTo without an overwrite flag throws if the destination exists, so any old
        ' destination is removed first. Its attributes are reset to normal so that Delete is not
        ' refused on a read-only file.
        objArquivoInfo = New FileInfo(destino)
        If objArquivoInfo.Exists Then
            SetAttr(destino, vbNormal)
            objArquivoInfo.Delete()
        End If
        objArquivoInfo = New FileInfo(origem)
        ' If origem is missing, this throws after the old destination has already been deleted, so
        ' the destination is left absent.
        objArquivoInfo.CopyTo(destino)
        ' The copy keeps the source's attributes, such as a read-only template, so they are
        ' cleared again. This lets later opens, deletes and copies of the destination succeed.
        SetAttr(destino, vbNormal)
        objArquivoInfo = Nothing
    End Sub

    '------------------------------------------------------------------------------------------
    ' Descrição	: faz a abertura do arquivo
    ' Retorno	: True se conseguiu abrir o arquivo
    '------------------------------------------------------------------------------------------
    Public Function abrirArquivo() As Boolean
        ' The result is True whenever lerArquivo returns. Any failure in reading reaches the
        ' caller only as an exception.
        lerArquivo()
        Return True
    End Function

    '------------------------------------------------------------------------------------------
    ' Descrição	: Grava o arquivo no diretório passado por parâmetro com o nome passado
    ' 				tambem por parametro
    ' Retorno	:
    '------------------------------------------------------------------------------------------
    Public Function gravarArquivo(ByVal path As String, ByVal sobrepor As Boolean, _
            ByVal nomeArquivo As String) As Boolean
        Dim filePath As Object
        Dim objArquivoInfo As FileInfo

        ' For path "C:\Mapas" and nomeArquivo "Rio", the target is "C:\Mapas\Rio.gmp", and the
        ' staging copy becomes "C:\Mapas\Rio.gmp.tmp".
        filePath = path & "\" & nomeArquivo & ".gmp"
        objArquivoInfo = New FileInfo(filePath)
        ' se não pode SOBREPOR e o arquivo existe retorna False
        If Not sobrepor And objArquivoInfo.Exists Then
            ' Refusing here happens before any table is touched, so the working copy and the
            ' existing file stay unchanged.
            Return False
        End If

        Try
            apagarDadosDescritivos()
        Catch
            ' The error message has already been shown inside apagarDadosDescritivos. Here the
            ' exception is only turned into a False result.
            Return False
        End Try

        ''grava o arquivo
        gravaArquivo()
        ' copiarMolde deletes any .tmp left from an earlier save before copying, so a stale
        ' staging file does not block this one.
        copiarMolde(ProgramPath & "\System\molde_arq_temp.tpt", filePath & ".tmp")
        ' The existing file is removed only after the new copy is ready beside it.
        If objArquivoInfo.Exists Then   ' Se sobrepoem
            ' File.Move fails when the destination exists, so an existing target is deleted only
            ' at this point. The .tmp copy is already complete by then.
            objArquivoInfo.Delete()         ' deleta o arquivo antes de salvar
        End If
        ' If the move fails after the delete, the saved data remains in the .tmp file next to the
        ' target.
        File.Move(filePath & ".tmp", CStr(filePath))
        Return True

    End Function

    ''' <summary>
    ''' Empties every descriptive table of the working copy so that gravaArquivo can write the
    ''' current map into clean tables.
    ''' </summary>
    Private Sub apagarDadosDescritivos()
        Dim DrConexao As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim strMsg As String
        Dim Sql As String
        DrConexao = New OleDbConnection
        ' Jet 4.0 OLE DB provider opened on the working copy, never on the user's .gmp file.
        DrConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                 "Password="""";" & _
                 "User ID=Admin;" & _
                 "Data Source=" + ProgramPath + "\System\molde_arq_temp.tpt" & _
                 ";Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database="""";" & _
                 "Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";" & _
                 "Jet OLEDB:Engine Type=4;Jet OLEDB:Database Locking Mode=0;" & _
                 "Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;" & _
                 "Jet OLEDB:New Database Password="""";Jet OLEDB:Create System Database=False;" & _
                 "Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;" & _
                 "Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"

        ' All deletes share one Try, so the first failing delete skips the remaining tables. The
        ' error is shown to the user and rethrown, so the caller stops before writing and
        ' copying.
        Try
            ' Abre a conexao
            DrConexao.Open()

            ''apaga os dados anteriores do arquivo
            Sql = ("delete from Zoom")
            ' Each statement runs on its own with no transaction. Tables emptied before a failure
            ' stay empty.
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Conexao")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Workspace")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Rectangle")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Line")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Elipse")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Texto")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from TextPoint")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Mapa")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Measure")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Radius")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Tema")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from PTema")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from PLabel")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Legenda")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Escala")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from PontoMeasure")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from PontoLine")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Symbol")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from LabelRender")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Dot")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Tematico")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Extents")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from Dados")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()
            Sql = ("delete from colunasDados")
            Cmd = New OleDbCommand(Sql, DrConexao)
            Cmd.ExecuteNonQuery()

            ' Fecha a conexao
            DrConexao.Close()
        Catch objError As System.Exception
            ' Close is called here as well because the normal Close at the end of the Try is
            ' skipped when any statement fails.
            DrConexao.Close()
            strMsg = objError.Message
            ' msg(0) serves as the caption of the error box.
            MessageBox.Show(strMsg, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Throw with no operand rethrows the original exception with its stack trace intact.
            Throw
        End Try

    End Sub

End Class
