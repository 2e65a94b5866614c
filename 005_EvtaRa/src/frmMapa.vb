' Holds the state of a map window: the designer's menu, legend, scale-bar and timer controls, the
' drawing buffers for lines, ellipses, rectangles, points and text, the theme slots, and the zoom
' history. The constructor stores the parent form before anything else, so that reference is
' already set when InitializeComponent, iniciaMensagens and traduz run in that order. Dispose
' releases the designer's component container and then hands off to the base form.
Imports MapObjectsLT2
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents mnUndoViewC As TD.SandBar.MenuButtonItem
    Friend WithEvents MapContext As TD.SandBar.ContextMenuBarItem
    Friend WithEvents mnHelpTopics As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomInC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomOutC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnMoveMapC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAbout As TD.SandBar.MenuButtonItem
    Friend WithEvents mnFullExtentC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomClickC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnLegendC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnHelp As TD.SandBar.MenuBarItem
    Friend WithEvents mnScaleC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddLayerC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRemoveLayerC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnWindowName As TD.SandBar.MenuButtonItem
    Friend WithEvents LabelMoveLegend As System.Windows.Forms.Label
    Friend WithEvents MenuBar2 As TD.SandBar.MenuBar
    Friend WithEvents ContextMenuBar As TD.SandBar.ContextMenuBarItem
    Friend WithEvents mnVert As TD.SandBar.MenuButtonItem
    Friend WithEvents mnUndoViewCC As TD.SandBar.MenuButtonItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuButtonItem2 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnHorizont As TD.SandBar.MenuButtonItem
    Friend WithEvents mnInformationCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomInCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomOutCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnCascade As TD.SandBar.MenuButtonItem
    Friend WithEvents mnFullExtentCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnMoveMapCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomClickCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnWindow As TD.SandBar.MenuBarItem
    Friend WithEvents mnLegendCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnScaleCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPropertiesCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClearAll As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddLayerCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRemoveLayerCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddImageCC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClearPoint As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddQuery As TD.SandBar.MenuButtonItem
    Friend WithEvents Tempo As System.Windows.Forms.Timer
    Friend WithEvents PreviewPrint As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnClearLine As TD.SandBar.MenuButtonItem
    Friend WithEvents Tempo2 As System.Windows.Forms.Timer
    Friend WithEvents MenuButtonItem1 As TD.SandBar.MenuButtonItem
    Friend WithEvents lbEdit As System.Windows.Forms.Label
    Friend WithEvents mnClearRect As TD.SandBar.MenuButtonItem
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents lbDel As System.Windows.Forms.Label
    Friend WithEvents mnInfoC As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClearCircle As TD.SandBar.MenuButtonItem
    Friend WithEvents SandBarManager1 As TD.SandBar.SandBarManager
    Friend WithEvents leftSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents rightSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents bottomSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents topSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents mnProperties As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClose As TD.SandBar.MenuButtonItem
    Friend WithEvents Escala2 As AxMOLTScaleBar.AxsbScaleBar
    Friend WithEvents Escala As AxMOLTScaleBar.AxsbScaleBar
    Friend WithEvents PanelMove As System.Windows.Forms.Panel
    Friend WithEvents PanelEscala As System.Windows.Forms.Panel
    Friend WithEvents LabelEscala2 As System.Windows.Forms.Label
    Friend WithEvents LabelEscala As System.Windows.Forms.Label
    Friend WithEvents Legenda1 As EvtaRa.Legenda
    Friend WithEvents Legenda2 As EvtaRa.Legenda

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region
#Region " declaraçÕES"

    ''' <summary>
    ''' An image field, declared next to the GDI copy routine below.
    ''' </summary>
    Private Print_Form As System.Drawing.Image

    ''' <summary>
    ''' Win32 BitBlt copies a width-by-height block of pixels from the source device context at
    ''' (nXSrc, nYSrc) to the destination at (nXDest, nYDest), combining them by the
    ''' raster-operation code in dwRop; it returns False on failure.
    ''' </summary>
    Public Declare Auto Function BitBlt Lib "GDI32.DLL" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    Private frmPrincipal As frmPrincipal

    ''' <summary>
    ''' VB bounds are inclusive, so ptema has 1000 slots, indexed 0 through 999.
    ''' </summary>
    Public ptema(999) As Tema
    Public trocatema As Tema
    Public maximizado As Boolean = False
    Public contashape As Integer = 0
    Public indice As Integer
    Private pontodown As System.Drawing.Point
    Private pontoup As System.Drawing.Point
    Private pontorelativodown As System.Drawing.Point
    Private pontorelativoup As System.Drawing.Point
    Private topleftdown As System.Drawing.Point
    Private topleftup As System.Drawing.Point
    Private diferenca As System.Drawing.Point
    Private relacao As System.Drawing.Point
    Private medida As Double
    Private medidaraio As Double
    ''' <summary>
    ''' These initializers run for each new form right after MyBase.New(), so every window gets its
    ''' own symbol objects before the constructor body runs.
    ''' </summary>
    Public symbole As New MapObjectsLT2.Symbol
    Public symbolr As New MapObjectsLT2.Symbol
    Public symboll As New MapObjectsLT2.Symbol
    Public symbolm As New MapObjectsLT2.Symbol
    Public symbolraio As New MapObjectsLT2.Symbol
    Public symbolponto As New MapObjectsLT2.Symbol
    Public symbolThemeAnn As New MapObjectsLT2.TextSymbol
    Public symbolClickAnn As New MapObjectsLT2.TextSymbol
    Public symbolselec As New MapObjectsLT2.Symbol
    Public annSelec As labelAnn = Nothing
    Public annIndice As Integer
    Public arrayLabelAnn As New ArrayList

    ''' <summary>
    ''' Each of these buffers has an upper bound of 99, giving 100 slots indexed 0 through 99;
    ''' linham and Raio are single objects, not arrays.
    ''' </summary>
    Public linha(99) As MapObjectsLT2.Line
    Public linham As MapObjectsLT2.Line
    Public Elipse(99) As MapObjectsLT2.Ellipse
    Public Raio As MapObjectsLT2.Ellipse
    Public rect(99) As MapObjectsLT2.Rectangle
    Public Texto(99) As MapObjectsLT2.TextSymbol
    Public Ponto(99) As MapObjectsLT2.Point
    Public teto(99) As String

    ''' <summary>
    ''' The three arrays share the same bound of 99, so one index from 0 to 99 is valid in all of
    ''' them.
    ''' </summary>
    Public pontotexto(99) As MapObjectsLT2.Point
    Public textoponto(99) As MapObjectsLT2.TextSymbol
    Public textopontostring(99) As String


    ''' <summary>
    ''' Twenty slots, indexed 0 through 19.
    ''' </summary>
    Public arrayRect(19) As rectEnvolvente
    Public shp As Object
    Public shpzoom As Object
    Public selecao As Object
    ' controle session
    Public controlee As Integer = 0
    ''' <summary>
    ''' These counters all start at zero for each new form.
    ''' </summary>
    Public controler As Integer = 0
    Public controlel As Integer = 0
    Public controlet As Integer = 0
    Public controlep As Integer = 0
    Public controleEnvolvente As Integer = 0
    Public strMapaAcao As String
    ''' <summary>
    ''' Ten rectangles, indexed 0 through 9, with contazoomredo starting at 0.
    ''' </summary>
    Public ZoomRedo(9) As MapObjectsLT2.Rectangle
    Public contazoomredo As Integer = 0
    Public addAnn As Boolean = False

    Private XX As Integer
    Private YY As Integer
    Private XY As System.Drawing.Point
    Private posInicialPan As MapObjectsLT2.Point
    Private posInicialScala As System.Drawing.Point
    ''' <summary>
    ''' Unlike a Const, this is a private instance field, so its 0.4 default can be changed at run
    ''' time.
    ''' </summary>
    Private DISTANCIA_MAXIMA As Double = 0.4  'Legenda
    Public MenuLegenda As Boolean = False      'Legenda
    ''' <summary>
    ''' -1 lies outside ptema's 0 to 999 range, so the starting value matches no theme slot.
    ''' </summary>
    Public TemaAtivo As Integer = -1
    Public CampoSelecionado As String
    Public IndiceLegendaAtivo As Integer
    Public Conexao As String
    Public NameConexao As String
    Public letras As String
    Public featureid As String
    Public testeindice As Integer = 0
    Public naopiscar As Boolean = False
    Public time As Integer
    Public time2 As Integer
    Public cur As Integer
    Public fechar As Boolean = False
    Public ativo As Boolean
    Public drawning As Integer

#End Region

#Region "Ferramentas"

    ''' <summary>
    ''' ByRef on a reference-type parameter lets the callee reassign the caller's variable, but here
    ''' it is only read.
    ''' </summary>
    Public Sub New(ByRef newFrmPrincipal As frmPrincipal)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.frmPrincipal = newFrmPrincipal
        InitializeComponent()
        ' Called only after InitializeComponent has returned, so the designer's controls already
        ' exist when these two calls run.
        iniciaMensagens()
        traduz()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The owned components are disposed only on an explicit Dispose (disposing = True), not
        ' during finalization.
        If disposing Then
            ' components stays Nothing when the designer created no container, so it is tested
            ' before use.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Variaveis Globais"
    ''' <summary>
    ''' With an upper bound of 27, msg holds 28 strings, indexed 0 through 27.
    ''' </summary>
    Public msg(27) As String
#End Region
End Class
