Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Shared state read and written by every form; the members are public and last for the whole
''' run.
''' </summary>
Friend Module mdlGlobal
    Public salvarsimnao As Boolean
    ''' <summary>
    ''' Conection is a value type, so an element read from pconexao is a copy and changes must
    ''' be stored back into the array slot.
    ''' </summary>
    Public Structure Conection
        ''' <summary>
        ''' Caminho da Conexão
        ''' </summary>
        Public Path As String
        ''' <summary>
        ''' Nome da conexão
        ''' </summary>
        Public Name As String
        ''' <summary>
        ''' Indica se a conexão está ativa
        ''' </summary>
        Public Ativa As Boolean
        Public Indice As Integer
    End Structure
    ''' <summary>
    ''' Also a value type, with both indices kept as strings.
    ''' </summary>
    Public Structure Dados
        Public indiceMapa As String
        Public indiceTema As String
    End Structure
    ''' <summary>
    ''' Escala padrão
    ''' </summary>
    Public dblScale As Double
    ''' <summary>
    ''' Armazena o mapa atual
    ''' </summary>
    Public Current As frmMapa
    Public CurrentDados As frmDados
    Public movendoTema As Boolean = False
    ''' <summary>
    ''' Lista dos frmMapa referentes aos mapas
    ''' </summary>
    Public frmMapa(9) As frmMapa
    ''' <summary>
    ''' Conta para controle dos forms frmmapa
    ''' </summary>
    Public contamapa As Integer
    Public contadados As Integer
    ''' <summary>
    ''' Conta para controle dos forms frmconexao
    ''' </summary>
    Public contaconexao As Integer
    Public primeiro As Boolean
    ''' <summary>
    ''' Armazena o caminho de onde foi aberto o mapa
    ''' </summary>
    Public path As String
    Public pathconection As String
    ''' <summary>
    ''' Formulário de conexão
    ''' </summary>
    Public frmGerConexoes As frmGerConexoes
    ''' <summary>
    ''' Conexões com o banco
    ''' </summary>
    Public pconexao(99) As Conection
    ''' <summary>
    ''' pDados is created here, but lista and valoresBreak stay Nothing until some code assigns
    ''' them.
    ''' </summary>
    Public pDados As New ArrayList
    ''' <summary>
    ''' Traducao builds the language folder path from this, so it must be set before any
    ''' translated form is created.
    ''' </summary>
    Public ProgramPath As String
    Public Arquivo As Arquivo
    ''' <summary>
    ''' Frase SQL
    ''' </summary>
    Public FraseSQL As String
    ''' <summary>
    ''' Nome da Query aberta.
    ''' </summary>
    Public NomeQuery As String
    ''' <summary>
    ''' Campo escolhido no mapeamento tematico
    ''' </summary>
    Public CampoTematico As String
    Public TipoTematico As String
    Public Ranges As String
    Public contafiguras As Long
    Public Labels As MapObjectsLT2.LabelRenderer
    Public dot As MapObjectsLT2.DotDensityRenderer
    Public range As MapObjectsLT2.ClassBreaksRenderer
    Public foonte As Font
    Public cori, corf As Color
    Public tamanhoi, tamanhof As Short
    Public TipoRange As String

    Public numeroConexao As Integer
    Public lista As ArrayList
    Public nudMax As Integer
    Public alturaInfo As Integer
    Public larguraInfo As Integer
    Public coluna1Info As Integer
    Public coluna2Info As Integer

    Public versao As Integer
    Public usuario As String
    Public empresa As String
    Public endereco As String
    Public endereco2 As String
    ''' <summary>
    ''' Names the column read from language.txt. Traducao switches it to "English" when that
    ''' column cannot be read, and the change stays for all later forms.
    ''' </summary>
    Public Idioma As String

    Public valoresBreak() As Double
    Public indiceTemaGeral As Long
    Public pathCirculoGoogle As String
    Public pathQuadradoGoogle As String
    Public pathTriaguloGoogle As String
    Public pathCruzGoogle As String
    Public pathOutrosGoogle As String

    ''' <summary>
    ''' Hands a file or an address to the system's handler: the shell on Windows, xdg-open elsewhere.
    ''' </summary>
    Public Sub abrirNoSistema(ByVal alvo As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & alvo & """")
        Else
            Process.Start(alvo)
        End If
    End Sub
End Module
