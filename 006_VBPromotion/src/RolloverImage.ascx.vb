' Renders Image1 inside lnkButton1 and swaps its src on the client through onMouseOver/onMouseOut
' scripts built from the image properties, then raises evtSendID with Action when the button is
' clicked. A host page such as Welcome or MSDE sets the properties and handles evtSendID.
' Page_Load reads the properties to build the scripts, so they must be set before it runs. The
' Selected setter works on lnkButton1 and Image1 directly, so those controls must already exist.
Imports System.Web.UI.WebControls

Public MustInherit Class RolloverImage
    Inherits System.Web.UI.UserControl

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lnkButton1 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents Link1 As System.Web.UI.WebControls.HyperLink
    Public Event evtSendID As SendID

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

#Region "Declarations"
    Private _ImageHeight As Integer
    Private _ImageWidth As Integer
    Private _Action As String
    Private _NormalImage As String = ""
    Private _Selected As Boolean = False
    Private _RolloverImage As String = ""
    Protected WithEvents Image1 As System.Web.UI.WebControls.Image
#End Region

#Region "RolloverImage Properties"
    Public Property ImageHeight() As Integer
        Get
            Return _ImageHeight
        End Get
        Set(ByVal Value As Integer)
            _ImageHeight = Value
        End Set
    End Property

    Public Property ImageWidth() As Integer
        Get
            Return _ImageWidth
        End Get
        Set(ByVal Value As Integer)
            _ImageWidth = Value
        End Set
    End Property

    Public Property Action() As String
        Get
            Return _Action
        End Get
        Set(ByVal Value As String)
            _Action = Value
        End Set
    End Property

    Public Property NormalImageSrc() As String
        Get
            Return _NormalImage
        End Get
        Set(ByVal Value As String)
            _NormalImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Selected also rewrites the mouse-out script at once, keeping the rollover image
    ''' after mouse-out when True and restoring the normal one when False.
    ''' </summary>
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal Value As Boolean)
            _Selected = Value
            If _Selected Then
                SelectImage()
            Else
                DeselectImage()
            End If
        End Set
    End Property

    Public Property RolloverImageSrc() As String
        Get
            Return _RolloverImage
        End Get
        Set(ByVal Value As String)
            _RolloverImage = Value
        End Set
    End Property
#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rollover As String = ""
        Dim normal As String = ""

        ' A selected control shows the rollover image both initially and after mouse-out, because
        ' _NormalImage itself is overwritten with the rollover path.
        If Selected Then
            _NormalImage = _RolloverImage
        End If

        ' With ClientID ucEnter_Image1 and rollover over.gif this yields
        ' ucEnter_Image1.src='over.gif', which the browser resolves through the name attribute
        ' added below.
        rollover &= Image1.ClientID & ".src='"
        rollover &= _RolloverImage & "'"

        normal &= Image1.ClientID & ".src='"
        normal &= _NormalImage & "'"

        Image1.ImageUrl = _NormalImage
        Image1.Attributes.Add("name", Image1.ClientID)
        Image1.Height = Unit.Parse(CStr(_ImageHeight))
        Image1.Width = Unit.Parse(CStr(_ImageWidth))

        lnkButton1.Attributes.Add("onMouseOver", rollover)
        lnkButton1.Attributes.Add("onMouseOut", normal)

        ' CommandArgument is set only on the first request; on postbacks the button keeps it from
        ' view state.
        If Not Page.IsPostBack Then
            lnkButton1.CommandArgument = _Action
        End If
    End Sub

    ''' <summary>
    ''' Raises the Action property, not the button's CommandArgument.
    ''' </summary>
    Protected Sub ID_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'Id of the rolloverimage has been clicked
        'bubble action up to where it can be directed
        RaiseEvent evtSendID(Action)
    End Sub

    Private Sub SelectImage()
        Dim normal As String

        lnkButton1.Attributes.Remove("onMouseOut")

        normal &= Image1.ClientID & ".src='"
        normal &= _RolloverImage & "'"

        lnkButton1.Attributes.Add("onMouseOut", normal)
        Image1.ImageUrl = _RolloverImage

    End Sub

    ''' <summary>
    ''' Only the mouse-out script is restored; Image1.ImageUrl is left as is, and Page_Load sets it
    ''' again from _NormalImage.
    ''' </summary>
    Private Sub DeselectImage()
        Dim normal As String

        lnkButton1.Attributes.Remove("onMouseOut")

        normal &= Image1.ClientID & ".src='"
        normal &= _NormalImage & "'"

        lnkButton1.Attributes.Add("onMouseOut", normal)

    End Sub

End Class
