''' <summary>
''' Holds the display settings for one KML Style, identified by Id, and writes them in one of three
''' shapes: polygon, line or point icon. The caller picks the write method that fits the geometry.
''' Placemarks refer to the Style through styleUrl "#Id". Each method reads only its own properties:
''' polygons use the outline and fill settings, lines use the line settings and points use the icon
''' settings. Values are written as stored, so an unset string property yields an empty element.
''' </summary>
Public Class googleStyle

    Private mId As String
    Private mType As String
    ''' <summary>
    ''' Colour strings are written verbatim into &lt;color&gt;, so they must already be in KML's
    ''' aabbggrr hexadecimal form.
    ''' </summary>
    Private mLineColor As String
    ''' <summary>
    ''' Widths are strings and are written unchanged, so unlike IconScale they get no decimal-comma
    ''' conversion.
    ''' </summary>
    Private mLineWidth As String
    Private mOutlineColor As String
    Private mOutlineWidth As String
    Private mFillColor As String
    ''' <summary>
    ''' Fill and Outline are written as numbers into PolyStyle, where KML treats 0 as off and 1 as
    ''' on.
    ''' </summary>
    Private mFill As Integer
    Private mOutline As Integer
    Private mIconPath As String
    Private mIconScale As Double
    Private mIconColor As String
    Private mIconRotation As Integer

    Public Property Id() As String
        Get
            Return mId
        End Get
        Set(ByVal Value As String)
            mId = Value
        End Set
    End Property
    Public Property Type() As String
        Get
            Return mType
        End Get
        Set(ByVal Value As String)
            mType = Value
        End Set
    End Property
    Public Property OutlineColor() As String
        Get
            Return mOutlineColor
        End Get
        Set(ByVal Value As String)
            mOutlineColor = Value
        End Set
    End Property
    Public Property OutlineWidth() As String
        Get
            Return mOutlineWidth
        End Get
        Set(ByVal Value As String)
            mOutlineWidth = Value
        End Set
    End Property
    Public Property LineColor() As String
        Get
            Return mLineColor
        End Get
        Set(ByVal Value As String)
            mLineColor = Value
        End Set
    End Property
    Public Property LineWidth() As String
        Get
            Return mLineWidth
        End Get
        Set(ByVal Value As String)
            mLineWidth = Value
        End Set
    End Property
    Public Property FillColor() As String
        Get
            Return mFillColor
        End Get
        Set(ByVal Value As String)
            mFillColor = Value
        End Set
    End Property

    Public Property Fill() As Integer
        Get
            Return mFill
        End Get
        Set(ByVal Value As Integer)
            mFill = Value
        End Set
    End Property
    Public Property Outline() As Integer
        Get
            Return mOutline
        End Get
        Set(ByVal Value As Integer)
            mOutline = Value
        End Set
    End Property

    Public Property IconPath() As String
        Get
            Return mIconPath
        End Get
        Set(ByVal Value As String)
            mIconPath = Value
        End Set
    End Property
    Public Property IconScale() As Double
        Get
            Return mIconScale
        End Get
        Set(ByVal Value As Double)
            mIconScale = Value
        End Set
    End Property
    Public Property IconColor() As String
        Get
            Return mIconColor
        End Get
        Set(ByVal Value As String)
            mIconColor = Value
        End Set
    End Property
    Public Property IconRotation() As Integer
        Get
            Return mIconRotation
        End Get
        Set(ByVal Value As Integer)
            mIconRotation = Value
        End Set
    End Property

    ''' <summary>
    ''' Only Id and Type are set here. Every other property keeps its zero value until assigned, and
    ''' the writers output whatever value is present.
    ''' </summary>
    Public Sub New(ByVal pId As String, ByVal pType As String)
        Id = pId
        Type = pType
    End Sub
    Public Sub writeStylePolygon(ByVal stream As IO.StreamWriter)
        ' Chr(34) supplies the double quotes around the id attribute value. This id is what a
        ' Placemark's "#pId" styleUrl must match.
        stream.WriteLine("<Style id= " & Chr(34) & Id & Chr(34) & ">")
        stream.WriteLine("<LineStyle>")
        stream.WriteLine("<color>" & OutlineColor & "</color>")
        stream.WriteLine("<width>" & OutlineWidth & "</width>")
        stream.WriteLine("</LineStyle>")
        stream.WriteLine("<PolyStyle>")
        stream.WriteLine("<color>" & FillColor & "</color>")
        stream.WriteLine("<fill>" & CStr(Fill) & "</fill>")
        stream.WriteLine("<outline>" & CStr(Outline) & "</outline>")
        stream.WriteLine("</PolyStyle>")
        stream.WriteLine("</Style>")

    End Sub
    Public Sub writeStyleLine(ByVal stream As IO.StreamWriter)
        stream.WriteLine("<Style id= " & Chr(34) & Id & Chr(34) & ">")
        stream.WriteLine("<LineStyle>")
        stream.WriteLine("<color>" & LineColor & "</color>")
        stream.WriteLine("<width>" & LineWidth & "</width>")
        stream.WriteLine("</LineStyle>")
        stream.WriteLine("</Style>")

    End Sub
    Public Sub writeStylePoint(ByVal stream As IO.StreamWriter)
        stream.WriteLine("<Style id= " & Chr(34) & Id & Chr(34) & ">")
        stream.WriteLine("<IconStyle>")
        stream.WriteLine("<color>" & IconColor & "</color>")
        ' IconScale is a Double, so a culture that formats 1.5 as "1,5" is corrected to "1.5" for
        ' KML.
        stream.WriteLine("<scale>" & Replace(CStr(IconScale), ",", ".") & "</scale>")
        ' The heading is written as a whole number of degrees, since IconRotation is an Integer.
        stream.WriteLine("<heading>" & CStr(IconRotation) & "</heading>")
        stream.WriteLine("<Icon>")
        ' IconPath goes straight into href without escaping, so it must already be valid as XML
        ' text.
        stream.WriteLine("<href>" & IconPath & "</href>")
        stream.WriteLine("</Icon>")
        stream.WriteLine("</IconStyle>")
        stream.WriteLine("</Style>")

    End Sub


End Class
