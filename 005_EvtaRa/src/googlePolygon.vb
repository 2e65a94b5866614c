' Wraps a MapObjectsLT2 polygon with a name, description and visibility value, and writes it as
' one KML Placemark. The constructor stores the polygon reference. write emits the text fields and
' a styleUrl, then one KML Polygon per part, with each part's points forming a closed LinearRing.
' The parts are wrapped in MultiGeometry only when there are two or more.
Imports MapObjectsLT2
Public Class googlePolygon

    Private mPoligono As MapObjectsLT2.Polygon
    Private mName As String
    Private mDescription As String
    Private mVisibility As Integer = -1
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
    Public Property Polygon() As MapObjectsLT2.Polygon
        Get
            Return mPoligono
        End Get
        Set(ByVal Value As MapObjectsLT2.Polygon)
            mPoligono = Value
        End Set
    End Property
    Public Sub New(ByVal pname As String, ByVal desc As String, ByVal visible As Integer, ByVal pline As MapObjectsLT2.Polygon)
        Name = pname
        Description = desc
        Visibility = visible
        mPoligono = pline
    End Sub

    ''' <summary>
    ''' pId should match the Id of a googleStyle whose polygon style is written to the same
    ''' document. An empty description is omitted, and zero parts leave the Placemark without
    ''' geometry.
    ''' </summary>
    Public Sub write(ByVal stream As IO.StreamWriter, ByVal pId As String)

        Dim i As Integer
        Dim j As Integer
        Dim oParts As MapObjectsLT2.Points
        Dim num As Integer
        Dim numParts As Integer

        stream.WriteLine("<Placemark>")
        stream.WriteLine("<name><![CDATA[" & Name & "]]></name>")
        If Description <> "" Then
            stream.WriteLine("<description><![CDATA[" & Description & "]]></description>")
        End If
        stream.WriteLine("<visibility>" & CStr(Visibility) & "</visibility>")
        stream.WriteLine("<styleUrl>#" & pId & "</styleUrl>")
        numParts = mPoligono.Parts.Count
        If numParts > 1 Then stream.WriteLine("<MultiGeometry>")
        ' Every part is emitted as its own Polygon with only an outerBoundaryIs. Each ring is
        ' therefore drawn as a separate area rather than as a hole in another.
        For i = 0 To numParts - 1
            stream.WriteLine("<Polygon>")
            stream.WriteLine("<outerBoundaryIs>")
            stream.WriteLine("<LinearRing>")
            stream.WriteLine("<coordinates>")
            oParts = mPoligono.Parts.Item(i)
            num = oParts.Count
            For j = 0 To num - 1
                ' Uses the same culture handling as the line writer: a decimal comma in each
                ' number becomes a dot before the coordinate separators are joined in.
                stream.WriteLine(Replace(CStr(oParts.Item(j).X), ",", ".") & "," & Replace(CStr(oParts.Item(j).Y), ",", ".") & "," & Replace(CStr(oParts.Item(j).Z), ",", ".") & " ")
            Next
            ' KML requires a LinearRing's first and last coordinates to be equal, so the first
            ' point is written again after the loop; a part with points A,B,C is written as
            ' A,B,C,A. Item(0) is read unconditionally, so each part must have at least one point.
            stream.WriteLine(Replace(CStr(oParts.Item(0).X), ",", ".") & "," & Replace(CStr(oParts.Item(0).Y), ",", ".") & "," & Replace(CStr(oParts.Item(0).Z), ",", ".") & " ")
            stream.WriteLine("</coordinates>")
            stream.WriteLine("</LinearRing>")
            stream.WriteLine("</outerBoundaryIs>")
            stream.WriteLine("</Polygon>")
        Next
        If numParts > 1 Then stream.WriteLine("</MultiGeometry>")
        stream.WriteLine("</Placemark>")

    End Sub
End Class
