Imports System.Reflection
Imports MapObjectsLT2
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.IO.Esri

''' <summary>
''' Input for the File menu tests: a connection to TestData.Shapes and a workspace of two maps
''' made through the program's own jobs, and answers to the file dialogs.
''' </summary>
Public Module FileJobsKit
    ''' <summary>
    ''' TestData.Shapes' layers (its areas give KIND a Char, which the dBASE writer refuses, so
    ''' they are made here with a String): points, lines and polygons with NAME, POP and KIND.
    ''' </summary>
    Public Function Shapes() As String
        Dim dir = TestData.NewFolder("fileshapes")
        Dim gf As New GeometryFactory()
        Dim cities, roads, areas As New List(Of IFeature)
        For i = 0 To 4
            cities.Add(New Feature(gf.CreatePoint(New Coordinate(-50 + i * 2, -20 + i)), New AttributesTable From {{"NAME", "C" & i}, {"POP", (i + 1) * 10}, {"KIND", If(i Mod 2 = 0, "A", "B")}}))
        Next
        roads.Add(New Feature(gf.CreateLineString({New Coordinate(-50, -20), New Coordinate(-46, -18), New Coordinate(-42, -16)}), New AttributesTable From {{"NAME", "North"}, {"LANES", 2}}))
        For i = 0 To 2
            Dim x = -51 + i * 4
            areas.Add(New Feature(gf.CreatePolygon({New Coordinate(x, -21), New Coordinate(x, -17), New Coordinate(x + 3, -17), New Coordinate(x + 3, -21), New Coordinate(x, -21)}),
                New AttributesTable From {{"NAME", "Area" & i}, {"POP", (i + 1) * 100}, {"KIND", ChrW(65 + i).ToString()}}))
        Next
        Shapefile.WriteAllFeatures(cities, IO.Path.Combine(dir, "cities.shp"))
        Shapefile.WriteAllFeatures(roads, IO.Path.Combine(dir, "roads.shp"))
        Shapefile.WriteAllFeatures(areas, IO.Path.Combine(dir, "areas.shp"))
        Return dir
    End Function

    ''' <summary>Program.Start, with the program folder ending in a separator as the program's own start gives it.</summary>
    Public Function Start() As frmPrincipal
        Dim main = Program.Start()
        ProgramPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Directory.CreateDirectory(ProgramPath & "System/Temp")
        Return main
    End Function

    ''' <summary>Types file into the next file dialog shown and presses its Open/Save button.</summary>
    Public Sub Pick(ByVal dlg As FileDialog, ByVal file As String)
        Dialogs.WhenShown(Of Form)(Sub(f)
                                       Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                                       CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = file
                                       CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>Adds a shapefile of the connection to a map as frmConexoes' Apply does.</summary>
    Public Sub AddLayer(ByVal map As Integer, ByVal file As String)
        numeroConexao = 0
        mdlGlobal.path = file
        mdlGlobal.frmMapa(map).Legenda1.addlayer()
        mdlGlobal.frmMapa(map).Legenda1.iniciar2()
    End Sub

    ''' <summary>Selects legend row of theme t, which makes it the map's active theme.</summary>
    Public Sub Activate(ByVal map As Integer, ByVal t As Integer)
        Dim lv = mdlGlobal.frmMapa(map).Legenda1.ListView1
        lv.Items(lv.Items.Count - 1 - t).Selected = True
        UI.Pump()
    End Sub

    ''' <summary>Clicks the map at a pixel, as a mouse button press does.</summary>
    Public Sub ClickMap(ByVal map As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim ocx = Program.CallMember(mdlGlobal.frmMapa(map).Map1, "GetOcx")
        Program.CallMember(ocx, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        UI.Pump()
    End Sub

    ''' <summary>
    ''' Map 1: areas, roads and cities (blue areas, labelled cities), a zoom, a saved extent and a
    ''' text annotation; map 2: areas. Returns the connection folder.
    ''' </summary>
    Public Function Workspace(ByVal main As frmPrincipal) As String
        Dim dir = Shapes()
        pconexao(0).Name = "Shapes"
        pconexao(0).Path = dir
        pconexao(0).Ativa = True
        contaconexao = 1
        For Each name In {"areas", "roads", "cities"}
            AddLayer(0, IO.Path.Combine(dir, name & ".shp"))
        Next
        Activate(0, 2)
        Program.Click(main.mnbLabel)
        Dim m = mdlGlobal.frmMapa(0).Map1
        Dim r As New RectangleClass
        r.Left = -52 : r.Right = -40 : r.Bottom = -22 : r.Top = -15
        m.Extent = r
        Dialogs.WhenShown(Of Form)(Sub(f) f.AcceptButton.PerformClick())
        Program.Click(main.mnSaveExtent)
        Program.Click(main.mnbText)
        Dialogs.WhenShown(Of frmTexto)(Sub(f)
                                           f.TextBox1.Text = "Hello"
                                           f.ButtonOK.PerformClick()
                                       End Sub)
        ClickMap(0, 40, 30)
        Program.Click(main.mnbNewMapWindow)
        AddLayer(1, IO.Path.Combine(dir, "areas.shp"))
        Return dir
    End Function

    Public Function Saved(ByVal main As frmPrincipal, ByVal name As String) As String
        Dim file = IO.Path.Combine(TestData.NewFolder("ws"), name & ".gmp")
        Pick(main.dlgSaveGeoWorkspace, file)
        Program.Click(main.mnbSaveWorkspace)
        Return file
    End Function

    Public Sub Open(ByVal main As frmPrincipal, ByVal file As String)
        Pick(main.dlgOpenGeoWorkspace, file)
        Program.Click(main.mnbOpenWorkspace)
        UI.Pump(200)
    End Sub
End Module

Public Class FileJobsTests
    <Fact>
    Public Sub SaveThenOpenGivesBackTheWorkspace()
        UI.Run(Sub()
                   Dim main = FileJobsKit.Start()
                   Workspace(main)
                   Dim colours = Enumerable.Range(0, 3).Select(Function(i) mdlGlobal.frmMapa(0).ptema(i).pTema.Symbol.Color).ToArray()
                   mdlGlobal.frmMapa(0).Activate()
                   Dim e = mdlGlobal.frmMapa(0).Map1.Extent
                   Dim extent = {e.Left + e.Width / 2, e.Top, e.Bottom}
                   Dim file = Saved(main, "two")
                   Assert.True(IO.File.Exists(file))
                   Assert.False(mdlGlobal.Arquivo.salvarsimnao)
                   Program.Click(main.mnbNewWorkspace)
                   Assert.Equal(1, contamapa)
                   Open(main, file)
                   Assert.Equal(New String() {}, Dialogs.Messages.ToArray())
                   Assert.Equal(2, contamapa)
                   Assert.Equal(1, contaconexao)
                   Dim m0 = mdlGlobal.frmMapa(0)
                   Assert.Equal(3, m0.Map1.Layers.Count)
                   Assert.Equal(1, mdlGlobal.frmMapa(1).Map1.Layers.Count)
                   Assert.Equal(extent, {m0.Map1.Extent.Left + m0.Map1.Extent.Width / 2, m0.Map1.Extent.Top, m0.Map1.Extent.Bottom})
                   Assert.Equal(1, m0.controleEnvolvente)
                   Assert.Equal(1, m0.controlet)
                   Assert.Equal("Hello", m0.teto(0))
                   Assert.True(m0.ptema(2).blnLabel)
                   Assert.Equal(colours, Enumerable.Range(0, 3).Select(Function(i) m0.ptema(i).pTema.Symbol.Color).ToArray())
                   Assert.Equal({"cities", "roads", "areas"}, m0.Legenda1.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
               End Sub)
    End Sub
End Class
