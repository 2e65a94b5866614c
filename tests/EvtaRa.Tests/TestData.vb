Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.IO.Esri

''' <summary>
''' Input the tests make: connection folders of small shapefiles (points, lines, polygons with a
''' few fields), a folder with no shapefile, and an image with a world file.
''' </summary>
Public Module TestData
    Private ReadOnly gf As New GeometryFactory()

    Public Function NewFolder(ByVal name As String) As String
        ' A GUID fragment makes each folder new, so repeated calls with the same name never share
        ' a folder. Connections refuse a folder that is already connected.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "evtara-tests", name & "-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>cities (points), roads (lines) and areas (polygons), in degrees.</summary>
    Public Function Shapes(Optional ByVal name As String = "shapes") As String
        Dim dir = NewFolder(name)
        Dim names = {"Alpha", "Beta", "Gamma", "Delta", "Epsilon"}
        Dim cities As New List(Of IFeature)
        For i = 0 To 4
            ' City i sits at (-50 + 2i, -20 + i), with POP 10 to 50. KIND is A for even i and B
            ' for odd i.
            cities.Add(New Feature(gf.CreatePoint(New Coordinate(-50 + i * 2, -20 + i)),
                New AttributesTable From {{"NAME", names(i)}, {"POP", (i + 1) * 10}, {"KIND", If(i Mod 2 = 0, "A", "B")}}))
        Next
        Shapefile.WriteAllFeatures(cities, IO.Path.Combine(dir, "cities.shp"))
        Dim roads As New List(Of IFeature) From {
            New Feature(gf.CreateLineString({New Coordinate(-50, -20), New Coordinate(-46, -18)}), New AttributesTable From {{"NAME", "North"}, {"LANES", 2}}),
            New Feature(gf.CreateLineString({New Coordinate(-46, -18), New Coordinate(-42, -16), New Coordinate(-42, -20)}), New AttributesTable From {{"NAME", "South"}, {"LANES", 4}})}
        Shapefile.WriteAllFeatures(roads, IO.Path.Combine(dir, "roads.shp"))
        Dim areas As New List(Of IFeature)
        For i = 0 To 2
            ' The squares are 3 by 4 degrees, with left edges at x = -51, -47 and -43. POP runs
            ' 100 to 300 and KIND is A, B, C.
            Dim x = -51 + i * 4
            ' The ring repeats its first coordinate because a polygon shell must be closed.
            areas.Add(New Feature(gf.CreatePolygon({New Coordinate(x, -21), New Coordinate(x, -17), New Coordinate(x + 3, -17), New Coordinate(x + 3, -21), New Coordinate(x, -21)}),
                New AttributesTable From {{"NAME", "Area" & i}, {"POP", (i + 1) * 100}, {"KIND", ChrW(65 + i).ToString()}}))
        Next
        Shapefile.WriteAllFeatures(areas, IO.Path.Combine(dir, "areas.shp"))
        Return dir
    End Function

    ''' <summary>A 20x10 PNG with a world file placing it at (10, 5) - (30, 15).</summary>
    Public Function Image() As String
        Dim dir = NewFolder("image")
        Dim file = IO.Path.Combine(dir, "photo.png")
        Using b As New System.Drawing.Bitmap(20, 10)
            b.Save(file, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The world file lines are: pixel width 1, two rotation terms of 0, pixel height -1, then
        ' the centre of the top-left pixel at (10.5, 14.5).
        IO.File.WriteAllLines(IO.Path.Combine(dir, "photo.pgw"), {"1", "0", "0", "-1", "10.5", "14.5"})
        Return file
    End Function
End Module
