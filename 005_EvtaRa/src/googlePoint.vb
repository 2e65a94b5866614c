''' <summary>
''' Holds a single location as X, Y and Z with a name, description and visibility value, and writes
''' it to a stream as a KML Placemark containing one Point. The constructor copies the coordinates
''' from a MapObjectsLT2 point into Doubles, so later changes to that point do not reach this
''' object.
''' </summary>
Public Class googlePoint

    Private mX As Double
    Private mY As Double
    Private mZ As Double
    Private mName As String
    Private mDescription As String
    Private mVisibility As Integer = -1
    Public Sub New(ByVal pname As String, ByVal desc As String, ByVal visible As Integer, ByVal ppoint As MapObjectsLT2.Point)
        Name = pname
        Description = desc
        Visibility = visible
        X = ppoint.X
        Y = ppoint.Y
        ' Z is always set to 0 here rather than taken from the source point. The Point is
        ' therefore placed at zero altitude unless the Z property is assigned afterwards.
        Z = 0

    End Sub

    Public Property X() As Double
        Get
            Return mX
        End Get
        Set(ByVal Value As Double)
            mX = Value
        End Set
    End Property
    Public Property Y() As Double
        Get
            Return mY
        End Get
        Set(ByVal Value As Double)
            mY = Value
        End Set
    End Property
    Public Property Z() As Double
        Get
            Return mZ
        End Get
        Set(ByVal Value As Double)
            mZ = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal Value As String)
            mDescription = Value
        End Set
    End Property
    Public Property Visibility() As Integer
        Get
            Return mVisibility
        End Get
        Set(ByVal Value As Integer)
            mVisibility = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the same header as the line and polygon writers. pId is the id of a Style element,
    ''' referenced as "#pId".
    ''' </summary>
    Public Sub write(ByRef stream As IO.StreamWriter, ByVal pId As String)

        stream.WriteLine("<Placemark>")

        stream.WriteLine("<name><![CDATA[" & Name & "]]></name>")
        If Description <> "" Then
            stream.WriteLine("<description><![CDATA[" & Description & "]]></description>")
        End If
        stream.WriteLine("<visibility>" & CStr(Visibility) & "</visibility>")
        stream.WriteLine("<styleUrl>#" & pId & "</styleUrl>")
        stream.WriteLine("<Point>")
        ' Each coordinate has a culture decimal comma turned into a dot before joining. For
        ' example, X -8,61 and Y 41,15 give -8.61,41.15,0.
        stream.WriteLine("<coordinates>" & Replace(CStr(X), ",", ".") & "," & Replace(CStr(Y), ",", ".") & "," & Replace(CStr(Z), ",", ".") & "" & "</coordinates>")
        stream.WriteLine("</Point>")
        stream.WriteLine("</Placemark>")

    End Sub
End Class
