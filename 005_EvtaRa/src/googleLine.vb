''' <summary>
''' Wraps a MapObjectsLT2 line with a name, description and visibility value, and writes it to an
''' open stream as one KML Placemark. The constructor fills all four fields. write then emits the
''' text fields, a styleUrl that points at a caller-supplied Style id, and one LineString per part
''' of the line.
''' </summary>
Public Class googleLine

    Private mLinha As MapObjectsLT2.Line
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
    Public Property Line() As MapObjectsLT2.Line
        Get
            Return mLinha
        End Get
        Set(ByVal Value As MapObjectsLT2.Line)
            mLinha = Value
        End Set
    End Property
    Public Sub New(ByVal pname As String, ByVal desc As String, ByVal visible As Integer, ByVal pline As MapObjectsLT2.Line)
        Name = pname
        Description = desc
        Visibility = visible
        mLinha = pline
    End Sub

    ''' <summary>
    ''' pId should match the Id of a Style written to the same document, because styleUrl refers to
    ''' it as the local fragment "#pId". The stream is only written to here, never flushed or
    ''' closed.
    ''' </summary>
    Public Sub write(ByVal stream As IO.StreamWriter, ByVal pId As String)

        Dim i As Integer
        Dim j As Integer
        Dim oParts As MapObjectsLT2.Points
        Dim num As Integer
        Dim numParts As Integer

        stream.WriteLine("<Placemark>")
        stream.WriteLine("<name><![CDATA[" & Name & "]]></name>")
        ' An empty description leaves the element out entirely. CDATA around the name and
        ' description lets characters such as < and & pass through without escaping.
        If Description <> "" Then
            stream.WriteLine("<description><![CDATA[" & Description & "]]></description>")
        End If
        stream.WriteLine("<visibility>" & CStr(Visibility) & "</visibility>")
        stream.WriteLine("<styleUrl>#" & pId & "</styleUrl>")
        numParts = mLinha.Parts.Count
        ' A single-part line is written as a bare LineString, while two or more parts are grouped
        ' under MultiGeometry so the Placemark still holds one geometry. With zero parts the
        ' Placemark has no geometry.
        If numParts > 1 Then stream.WriteLine("<MultiGeometry>")
        For i = 0 To numParts - 1
            stream.WriteLine("<LineString>")
            stream.WriteLine("<coordinates>")
            oParts = mLinha.Parts.Item(i)
            num = oParts.Count
            For j = 0 To num - 1
                ' CStr follows the current culture, so a decimal comma such as 12,5 is turned into
                ' 12.5. Each number is converted before the X,Y,Z separators are added, so only
                ' decimal marks change. KML reads the tuple as longitude, latitude, altitude.
                stream.WriteLine(Replace(CStr(oParts.Item(j).X), ",", ".") & "," & Replace(CStr(oParts.Item(j).Y), ",", ".") & "," & Replace(CStr(oParts.Item(j).Z), ",", ".") & " ")
            Next
            stream.WriteLine("</coordinates>")
            stream.WriteLine("</LineString>")
        Next
        If numParts > 1 Then stream.WriteLine("</MultiGeometry>")
        stream.WriteLine("</Placemark>")


    End Sub
End Class
