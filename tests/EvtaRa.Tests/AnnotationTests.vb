Imports System.Diagnostics
Imports System.Drawing
Imports NetTopologySuite.Features
Imports Coordinate = NetTopologySuite.Geometries.Coordinate
Imports GeometryFactory = NetTopologySuite.Geometries.GeometryFactory
Imports NetTopologySuite.IO.Esri

''' <summary>
''' A map the annotation tests draw on, the mouse as the user moves it (xdotool on the X display),
''' and the map as exported to a BMP.
''' </summary>
Public Module AnnotMap
    ''' <summary>
    ''' Colours the tests look for in exported shots, matched within a tolerance by Count. Green
    ''' must equal one swatch of the colour dialog exactly, because PickGreen finds that swatch by
    ''' comparing its ARGB value with Green's.
    ''' </summary>
    Public ReadOnly Blue As Color = Color.FromArgb(0, 0, 255)
    Public ReadOnly Red As Color = Color.FromArgb(255, 0, 0)
    Public ReadOnly Green As Color = Color.FromArgb(0, 128, 0)

    ''' <summary>Cities: points at (-50 + 2i, -20 + i) named City0..City4.</summary>
    Public Function Cities() As String
        ' Every call writes into a fresh folder from TestData.NewFolder. For i = 0 to 4 the points
        ' run from (-50, -20) to (-42, -16); City2, for example, lies at (-46, -18) with POP 30.
        ' Each Feature is cast to IFeature so the whole sequence has the element type the writer
        ' is given.
        Dim dir = TestData.NewFolder("annot")
        Dim f = Enumerable.Range(0, 5).Select(Function(i) CType(New Feature(New GeometryFactory().CreatePoint(New Coordinate(-50 + i * 2, -20 + i)),
            New AttributesTable From {{"NAME", "City" & i}, {"POP", (i + 1) * 10}}), IFeature))
        ' The returned path is the .shp file itself; AddLayer takes the connection folder from it
        ' with GetDirectoryName.
        Shapefile.WriteAllFeatures(f, IO.Path.Combine(dir, "cities.shp"))
        Return IO.Path.Combine(dir, "cities.shp")
    End Function

    ''' <summary>
    ''' Adds the cities to the map as frmConexoes' Apply does, through a connection to their folder, and
    ''' makes them the active theme by selecting their legend row; the map shows them at a fixed extent.
    ''' </summary>
    Public Sub AddLayer(ByVal map As frmMapa, ByVal file As String, Optional ByVal active As Boolean = True)
        ' The single connection slot, the connection count and the current connection index are
        ' all set, along with the global path, before the legend's addlayer and iniciar2 calls
        ' that follow. With active False the legend row is left unselected, which
        ' ClickAndThemeAnnotationWaitForAnActiveTheme relies on.
        pconexao(0).Name = "Cities"
        pconexao(0).Path = IO.Path.GetDirectoryName(file)
        pconexao(0).Ativa = True
        contaconexao = 1
        numeroConexao = 0
        mdlGlobal.path = file
        map.Legenda1.addlayer()
        map.Legenda1.iniciar2()
        map.Legenda1.ListView1.Items(0).Selected = active
        ' All three bytes of &H808080 are equal, so the grey is the same whether the value is read
        ' in RGB or BGR order. Its channel distance from black is 384, so in Count it never passes
        ' for black text.
        map.ptema(0).pTema.Symbol.Color = Convert.ToUInt32(&H808080)   ' grey marks: black on the map is annotation text
        ' The extent is read, changed and assigned back so the map takes the new bounds. X from
        ' -60 to -30 and y from -30 to -10 hold every city, since the points span -50 to -42 and
        ' -20 to -16.
        Dim ext = map.Map1.Extent
        ext.Left = -60 : ext.Right = -30 : ext.Bottom = -30 : ext.Top = -10
        map.Map1.Extent = ext
    End Sub

    ''' <summary>Where the pointer was before a test moved it.</summary>
    Public Pointer As String

    ''' <summary>Starts the program behind the check; its first map, maximized, shows the cities.</summary>
    Public Function Make(Optional ByVal active As Boolean = True) As frmMapa
        ' getmouselocation prints words such as "x:812 y:430 screen:0 window:...". The first two
        ' words are kept and their two-character "x:" and "y:" prefixes dropped, giving "812 430",
        ' which Dispose later hands to xdotool mousemove.
        Dim psi As New ProcessStartInfo("xdotool", "getmouselocation") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Pointer = String.Join(" ", Process.Start(psi).StandardOutput.ReadLine().Split(" "c).Take(2).Select(Function(w) w.Substring(2)))
        Program.Start()
        ' TrimEnd followed by appending "/" leaves exactly one trailing slash, whether or not
        ' BaseDirectory already ended in one.
        ProgramPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Dim map = mdlGlobal.frmMapa(0)
        AddLayer(map, Cities(), active)
        ' The map is maximized and the loop pumped for 200 ms so its size settles before tests
        ' turn map points into pixels or export shots.
        map.WindowState = FormWindowState.Maximized
        UI.Pump(200)
        Return map
    End Function

    ''' <summary>
    ''' The main form is read from the map's field named frmPrincipal through Program.GetField.
    ''' </summary>
    Public Function Main(ByVal map As frmMapa) As frmPrincipal
        Return CType(Program.GetField(map, "frmPrincipal"), frmPrincipal)
    End Function

    ''' <summary>The map pixel of a map point.</summary>
    Public Function Px(ByVal map As frmMapa, ByVal x As Double, ByVal y As Double) As Point
        ' Two probes, the map points of pixels (0,0) and (100,100), give a linear scale per axis:
        ' pixel = (map − o) × 100 / (u − o). If o.X were -60 and u.X were -57, then x = -46 would
        ' give 14 × 100 / 3, rounded to 467. On the y axis the ratio's sign takes care of any flip
        ' between pixel rows and map y.
        Dim o = map.Map1.ToMapPoint(0, 0), u = map.Map1.ToMapPoint(100, 100)
        Return New Point(CInt((x - o.X) * 100 / (u.X - o.X)), CInt((y - o.Y) * 100 / (u.Y - o.Y)))
    End Function

    ''' <summary>Runs xdotool steps (map pixels as Points, other steps as commands) while the program handles them.</summary>
    Public Sub Mouse(ByVal map As frmMapa, ByVal ParamArray steps() As Object)
        ' Point steps are map-control client pixels turned into screen coordinates; string steps
        ' go through unchanged as xdotool commands. Every step is followed by a 0.15 s sleep so
        ' the program receives separate events, and all steps run as one xdotool command line.
        Dim args = steps.Select(Function(s)
                                    If TypeOf s Is Point Then
                                        Dim p = map.Map1.PointToScreen(CType(s, Point))
                                        Return "mousemove " & p.X & " " & p.Y & " sleep 0.15"
                                    End If
                                    Return CStr(s) & " sleep 0.15"
                                End Function)
        XMouse.Xdo(String.Join(" ", args))
        ' Pumping afterwards lets the program handle the last events before the caller checks
        ' their effect.
        UI.Pump(150)
    End Sub

    ''' <summary>A line from a to b: a click, then a double-click that ends it.</summary>
    Public Sub TrackLine(ByVal map As frmMapa, ByVal a As Point, ByVal b As Point)
        ' The first click at a starts the line; at b, two clicks 80 ms apart form the double-click
        ' that ends it.
        Mouse(map, a, "click 1", b, "click --repeat 2 --delay 80 1")
    End Sub

    ''' <summary>The map as File > Export Map writes it (ExportMap to a BMP).</summary>
    Public Function Shot(ByVal map As frmMapa) As Bitmap
        ' Each shot goes to a new folder and is exported at scale 1. The copy made from b is what
        ' gets returned, so the result stays usable after b is disposed and the file is released.
        Dim file = IO.Path.Combine(TestData.NewFolder("shot"), "map.bmp")
        map.Map1.ExportMap(MapObjectsLT2.ExportMapConstants.moExportBMP, file, 1)
        Using b As New Bitmap(file)
            Return New Bitmap(b)
        End Using
    End Function

    ''' <summary>How many pixels near colour c lie within r pixels of p.</summary>
    Public Function Count(ByVal bmp As Bitmap, ByVal c As Color, ByVal p As Point, Optional ByVal r As Integer = 3) As Integer
        ' The square of side 2r + 1 around p is clipped to the bitmap's edges. A pixel matches
        ' when the sum of its channel differences from c is below 60. Pure black against Green
        ' (0,128,0) differs by 128 and is not counted; (0,100,10) differs by 38 and is.
        Dim n = 0
        For x = Math.Max(0, p.X - r) To Math.Min(bmp.Width - 1, p.X + r)
            For y = Math.Max(0, p.Y - r) To Math.Min(bmp.Height - 1, p.Y + r)
                Dim q = bmp.GetPixel(x, y)
                If Math.Abs(CInt(q.R) - c.R) + Math.Abs(CInt(q.G) - c.G) + Math.Abs(CInt(q.B) - c.B) < 60 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>
    ''' True as soon as one pixel in the square matches; with the default r = 3 that is a 7 by 7
    ''' area.
    ''' </summary>
    Public Function Has(ByVal bmp As Bitmap, ByVal c As Color, ByVal p As Point, Optional ByVal r As Integer = 3) As Boolean
        Return Count(bmp, c, p, r) > 0
    End Function

    ''' <summary>Fills frmTexto when it opens: text, size, the green of its colour dialog, OK.</summary>
    Public Sub AnswerText(ByVal text As String, ByVal size As Integer)
        ' Registers a handler for the next frmTexto. Its button clicks are deferred with
        ' BeginInvoke so they run from the message loop after the form has been shown.
        Dialogs.WhenShown(Of frmTexto)(Sub(f)
                                           f.TextBox1.Text = text
                                           f.nudSize.Value = size
                                           f.BeginInvoke(Sub()
                                                             ' A timer polls every 100 ms for a visible form
                                                             ' whose type is named DialogForm, the colour dialog
                                                             ' that btColor opens. It is started before that
                                                             ' click so it is already running while the dialog is
                                                             ' up. It stops itself once the dialog is found, so
                                                             ' PickGreen runs only once.
                                                             Dim t As New Timer With {.Interval = 100}
                                                             AddHandler t.Tick, Sub()
                                                                                    Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                                                                    If d Is Nothing Then Return
                                                                                    t.Stop()
                                                                                    PickGreen(d)
                                                                                End Sub
                                                             t.Start()
                                                             f.btColor.PerformClick()
                                                             f.ButtonOK.PerformClick()
                                                         End Sub)
                                       End Sub)
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, yielding each control before its own children, so nested
    ''' swatches and buttons of the dialog are all reached.
    ''' </summary>
    Private Iterator Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each x In AllControls(k)
                Yield x
            Next
        Next
    End Function

    ''' <summary>Clicks the green swatch of Mono's colour dialog with the mouse, then OK.</summary>
    Private Sub PickGreen(ByVal form As Form)
        ' The controls are listed once, so the swatch search and the later OK search see the same
        ' set. The swatch is found by its type name and the private field internalcolor, read by
        ' reflection. First throws if no swatch has Green's ARGB value, which fails the test at
        ' this point.
        Dim all = AllControls(form).ToList()
        Dim swatch = all.First(Function(c) c.GetType().Name = "SmallColorControl" AndAlso
            CType(c.GetType().GetField("internalcolor", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), Color).ToArgb() = Green.ToArgb())
        Dim p = swatch.PointToScreen(New Point(swatch.Width \ 2, swatch.Height \ 2))
        ' The click goes through the real pointer at the swatch's centre. While xdotool runs, the
        ' loop keeps pumping so the dialog can handle the move and the click; it pumps 200 ms more
        ' before OK is pressed.
        Using x = Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " sleep 0.2 click 1")
            Do Until x.HasExited
                UI.Pump(20)
            Loop
        End Using
        UI.Pump(200)
        ' The dialog's OK is the first Button whose text is exactly "OK".
        all.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    ''' <summary>Help > Painel, its Normal/Master switch, close.</summary>
    Public Sub MasterMode(ByVal main As frmPrincipal)
        ' The handler is registered before the menu click, so it is waiting when the panel opens.
        ' Button2 is pressed once, then the panel closes.
        Dialogs.WhenShown(Of frmPainel)(Sub(f)
                                            f.Button2.PerformClick()
                                            f.Close()
                                        End Sub)
        Program.Click(main.mnbPainel)
    End Sub
End Module

''' <summary>
''' xUnit creates and disposes one instance per test, so Dispose runs after each test. Each test
''' runs its body through UI.Run and starts the program anew with AnnotMap.Make.
''' </summary>
Public Class AnnotationTests
    Implements IDisposable

    ''' <summary>Puts the pointer back where the test found it (keyboard focus follows it without a window manager) once its windows are hidden.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to a list first, so the loop works on a fixed snapshot while
        ' forms are hidden. The pointer then goes back to the "x y" that Make saved, and xdotool
        ' is waited for before the final pump.
        UI.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                       f.Hide()
                   Next
                   UI.Pump(200)
                   Using p = Process.Start("xdotool", "mousemove " & AnnotMap.Pointer)
                       p.WaitForExit()
                   End Using
                   UI.Pump(200)
               End Sub)
    End Sub

    Private Shared Function P(ByVal x As Integer, ByVal y As Integer) As Point
        Return New Point(x, y)
    End Function

    ''' <summary>
    ''' Builds the expected status text from the same two pixels the test tracks between, so it
    ''' follows whatever scale the map has. The map distance is multiplied by 110 and passed through
    ''' the VB6 Format stub with "0.00"; a distance of 0.5 map units gives "55.00 Km".
    ''' </summary>
    Private Shared Function Km(ByVal map As frmMapa, ByVal a As Point, ByVal b As Point) As String
        Return Format(map.Map1.ToMapPoint(a.X, a.Y).DistanceTo(map.Map1.ToMapPoint(b.X, b.Y)) * 110, "0.00") & " Km"
    End Function

    ''' <summary>
    ''' The line runs from (300,200) to (400,260), so its midpoint (350,230) must show red in the
    ''' export.
    ''' </summary>
    <Fact>
    Public Sub MeasureShowsTheTrackedLineInKmAndDrawsIt()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbMeasure)
                   AnnotMap.TrackLine(map, P(300, 200), P(400, 260))
                   Assert.Equal("Measure: " & Km(map, P(300, 200), P(400, 260)), main.StatusBarPanel3.Text)
                   Assert.True(AnnotMap.Has(AnnotMap.Shot(map), AnnotMap.Red, P(350, 230)))
               End Sub)
    End Sub

    ''' <summary>
    ''' Dragging from (300,250) to (300,310) gives a 60-pixel radius. The point (360,250) on the
    ''' circle must be red, while nothing red may lie within 20 pixels of the centre, so only the
    ''' outline is drawn.
    ''' </summary>
    <Fact>
    Public Sub RadiusShowsTheTrackedCircleRadiusInKmAndDrawsIt()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbRadius)
                   XMouse.Drag(map.Map1, P(300, 250), P(300, 310))
                   Assert.Equal("Radius: " & Km(map, P(300, 250), P(300, 310)), main.StatusBarPanel5.Text)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Red, P(360, 250)))
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Red, P(300, 250), 20))
               End Sub)
    End Sub

    ''' <summary>
    ''' The measure line passes through (350,200). The radius circle has centre (300,350) and radius
    ''' 50 pixels, so it passes through (350,350). After ResetMeasure the line is gone, the circle
    ''' stays and panel 3 falls back to "Measure".
    ''' </summary>
    <Fact>
    Public Sub ResetMeasureAndResetRadiusTakeEachOffTheMap()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbMeasure)
                   AnnotMap.TrackLine(map, P(300, 200), P(400, 200))
                   Program.Click(main.mnbRadius)
                   XMouse.Drag(map.Map1, P(300, 350), P(300, 400))
                   Program.Click(main.mnbResetMeasure)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Red, P(350, 200)))
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Red, P(350, 350)))
                   Assert.Equal("Measure", main.StatusBarPanel3.Text)
                   Program.Click(main.mnbResetRadius)
                   Assert.False(AnnotMap.Has(AnnotMap.Shot(map), AnnotMap.Red, P(350, 350)))
                   Assert.DoesNotContain("Km", main.StatusBarPanel5.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The text is placed by clicking at (300,200). Green is counted within 40 pixels of (300,188),
    ''' 12 pixels above the click, and more than 30 matching pixels are required. The colour is
    ''' compared as the OLE value the program stores.
    ''' </summary>
    <Fact>
    Public Sub TextAsksForTextSizeAndColourDrawsItAndClearTextRemovesIt()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbText)
                   AnnotMap.AnswerText("Hello", 24)
                   XMouse.ClickAt(map.Map1, P(300, 200))
                   Assert.Equal("Hello", map.teto(0))
                   Assert.Equal(24, map.Texto(0).Font.Size)
                   Assert.Equal(CUInt(ColorTranslator.ToOle(AnnotMap.Green)), map.Texto(0).Color)
                   Assert.True(AnnotMap.Count(AnnotMap.Shot(map), AnnotMap.Green, P(300, 188), 40) > 30)
                   Program.Click(main.mnbClearText)
                   Assert.Equal(0, AnnotMap.Count(AnnotMap.Shot(map), AnnotMap.Green, P(300, 188), 40))
               End Sub)
    End Sub

    ''' <summary>
    ''' The mark is blue at the click point itself, and its text is looked for within 30 pixels of
    ''' (300,190). ClearPoint must take both away.
    ''' </summary>
    <Fact>
    Public Sub PointTextDrawsAMarkAndItsTextAndClearPointTextRemovesThem()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbPoint)
                   AnnotMap.AnswerText("Here", 18)
                   XMouse.ClickAt(map.Map1, P(300, 200))
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(300, 200)))
                   Assert.True(AnnotMap.Count(shot, AnnotMap.Green, P(300, 190), 30) > 20)
                   Program.Click(main.mnbClearPoint)
                   shot = AnnotMap.Shot(map)
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, P(300, 200)))
                   Assert.Equal(0, AnnotMap.Count(shot, AnnotMap.Green, P(300, 190), 30))
               End Sub)
    End Sub

    ''' <summary>
    ''' The circle has radius 40 around (200,150), so (160,150) lies on its left edge. The
    ''' rectangle's corners are (300,250) and (400,320). Its top-edge midpoint (350,250) and
    ''' right-edge midpoint (400,285) must be blue. Its centre (350,285) must have no blue within 20
    ''' pixels, so only the outline is drawn. The line's midpoint is (500,380).
    ''' </summary>
    <Fact>
    Public Sub CircleRectangleAndLineAreDrawnAndClearLastTakesEachOff()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbCircle)
                   XMouse.Drag(map.Map1, P(200, 150), P(240, 150))
                   Program.Click(main.mnbRect)
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   Program.Click(main.mnbLine)
                   AnnotMap.TrackLine(map, P(450, 380), P(550, 380))
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(160, 150)))
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 250)) AndAlso AnnotMap.Has(shot, AnnotMap.Blue, P(400, 285)))
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 285), 20))
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(500, 380)))
                   Program.Click(main.mnbClearCircle)
                   Program.Click(main.mnbClearRect)
                   Program.Click(main.mnbClearLine)
                   shot = AnnotMap.Shot(map)
                   For Each q In {P(160, 150), P(350, 250), P(500, 380)}
                       Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, q))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearAllTakesEveryDrawingMeasureAndRadiusOff()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbRect)
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   Program.Click(main.mnbMeasure)
                   AnnotMap.TrackLine(map, P(300, 400), P(400, 400))
                   Program.Click(main.mnbClearAll)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 250)))
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Red, P(350, 400)))
                   Assert.Equal("Measure", main.StatusBarPanel3.Text)
                   ' The next rectangle starts the list again.
                   Program.Click(main.mnbRect)
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   ' A count of 1 after one new rectangle shows that ClearAll set map.controler
                   ' back to zero; the hundred-rectangle test shows the same field counting
                   ' rectangles.
                   Assert.Equal(1, map.controler)
               End Sub)
    End Sub

    ''' <summary>
    ''' Master mode must be on for the click-annotation menu to be visible. The label field and size
    ''' are typed into the toolbar combos before the city is clicked.
    ''' </summary>
    <Fact>
    Public Sub ClickAnnotationInMasterModeLabelsTheClickedCityWithTheToolbarFieldAndSize()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   AnnotMap.MasterMode(main)
                   Assert.True(main.mnbClikAnnotation.Visible)
                   Program.Click(main.mnbClikAnnotation)
                   Assert.True(main.toolbarCampo.Visible)
                   main.cbCampoItem.ControlText = "NAME"
                   main.cbTamanho.ControlText = "1"
                   ' City2 is the i = 2 point, (-50 + 4, -20 + 2). Px turns it into the map pixel
                   ' the click goes to and around which black label text is counted.
                   Dim city = AnnotMap.Px(map, -46, -18)
                   XMouse.ClickAt(map.Map1, city)
                   Dim ann As frmMapa.labelAnn = map.arrayLabelAnn(0)
                   Assert.Equal("City2", ann.texto)
                   Assert.Equal(1.0, ann.symbol.Height)
                   Assert.True(AnnotMap.Count(AnnotMap.Shot(map), Color.Black, city, 30) > 20)
               End Sub)
    End Sub

    ''' <summary>
    ''' The frmCampos handler is registered before the menu click. The labels must come in the order
    ''' the features were written. Each city's label is looked for within 15 pixels of the pixel Px
    ''' gives for (-50 + 2i, -20 + i).
    ''' </summary>
    <Fact>
    Public Sub ThemeAnnotationLabelsEveryCityWithTheFieldChosenInFrmCampos()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   AnnotMap.MasterMode(main)
                   Assert.True(main.mnbThemeAnn.Visible)
                   Dialogs.WhenShown(Of frmCampos)(Sub(f)
                                                       f.cbCampo.SelectedItem = "NAME"
                                                       f.btOK.PerformClick()
                                                   End Sub)
                   Program.Click(main.mnbThemeAnn)
                   Assert.Equal({"City0", "City1", "City2", "City3", "City4"}, map.arrayLabelAnn.Cast(Of frmMapa.labelAnn).Select(Function(a) a.texto))
                   Dim shot = AnnotMap.Shot(map)
                   For i = 0 To 4
                       Assert.True(AnnotMap.Count(shot, Color.Black, AnnotMap.Px(map, -50 + i * 2, -20 + i), 15) > 20)
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' City1 lies at (-48,-19) and City3 at (-44,-17). lbEdit and lbDel are clicked by calling
    ''' their OnClick directly through Program.CallMember.
    ''' </summary>
    <Fact>
    Public Sub ApagaTextEditsAndDeletesTheClickedAnnotation()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   AnnotMap.MasterMode(main)
                   Assert.True(main.mnbApagaText.Visible)
                   Dialogs.WhenShown(Of frmCampos)(Sub(f)
                                                       f.cbCampo.SelectedItem = "NAME"
                                                       f.btOK.PerformClick()
                                                   End Sub)
                   Program.Click(main.mnbThemeAnn)
                   Program.Click(main.mnbApagaText)
                   XMouse.ClickAt(map.Map1, AnnotMap.Px(map, -48, -19))
                   Assert.True(map.lbDel.Visible AndAlso map.lbEdit.Visible)
                   Assert.Equal("City1", map.txtTexto.Text)
                   Program.CallMember(map.lbEdit, "OnClick", EventArgs.Empty)
                   Assert.True(map.txtTexto.Visible)
                   map.txtTexto.Text = "Capital"
                   ' A click elsewhere on the map keeps the edit.
                   XMouse.ClickAt(map.Map1, P(200, 400))
                   Assert.Equal("Capital", CType(map.arrayLabelAnn(1), frmMapa.labelAnn).texto)
                   Assert.False(map.lbDel.Visible)
                   XMouse.ClickAt(map.Map1, AnnotMap.Px(map, -44, -17))
                   Program.CallMember(map.lbDel, "OnClick", EventArgs.Empty)
                   UI.Pump()
                   ' Deleting City3 removes only its entry and keeps the others in order, with the
                   ' earlier edit from City1 to "Capital" still in place.
                   Assert.Equal({"City0", "Capital", "City2", "City4"}, map.arrayLabelAnn.Cast(Of frmMapa.labelAnn).Select(Function(a) a.texto))
               End Sub)
    End Sub

    ''' <summary>
    ''' The shapes are placed apart so each can be checked alone. The radius circle has centre
    ''' (700,350) and radius 40, so (740,350) is on it. The point mark is at (850,250), with its
    ''' text expected near (838,244).
    ''' </summary>
    <Fact>
    Public Sub AnnotationsSurviveARefreshAndComeBackWithTheSavedWorkspace()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbRect)
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   Program.Click(main.mnbCircle)
                   XMouse.Drag(map.Map1, P(200, 150), P(240, 150))
                   Program.Click(main.mnbRadius)
                   XMouse.Drag(map.Map1, P(700, 350), P(700, 390))
                   Program.Click(main.mnbText)
                   AnnotMap.AnswerText("Hello", 24)
                   XMouse.ClickAt(map.Map1, P(200, 400))
                   Program.Click(main.mnbPoint)
                   AnnotMap.AnswerText("Here", 18)
                   XMouse.ClickAt(map.Map1, P(850, 250))
                   Program.Click(main.mnbMapRefresh)
                   UI.Pump(300)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 250)) AndAlso AnnotMap.Has(shot, AnnotMap.Blue, P(160, 150)))
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Red, P(740, 350)))
                   Assert.True(AnnotMap.Count(shot, AnnotMap.Green, P(200, 388), 40) > 30)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(850, 250)) AndAlso AnnotMap.Has(shot, AnnotMap.Green, P(838, 244), 8))
                   ' A file answer is queued before each of the save and open clicks, so both
                   ' dialogs get the same path.
                   Dim file = IO.Path.Combine(TestData.NewFolder("workspace"), "annot.gmp")
                   Dialogs.AnswerFile(file)
                   Program.Click(main.mnbSaveWorkspace)
                   Program.Click(main.mnbNewWorkspace)
                   Dialogs.AnswerFile(file)
                   Program.Click(main.mnbOpenWorkspace)
                   Assert.Empty(Dialogs.Messages)
                   ' Opening the workspace builds a new frmMapa, which is maximized like the first
                   ' one so both shots have the same size.
                   Assert.NotSame(map, mdlGlobal.frmMapa(0))
                   map = mdlGlobal.frmMapa(0)
                   map.WindowState = FormWindowState.Maximized
                   UI.Pump(300)
                   ' The reopened map looks the same, pixel for pixel.
                   Dim again = AnnotMap.Shot(map)
                   ' Pixel i is at column i Mod width and row i \ width, so the count covers every
                   ' pixel of the first shot against the same place in the second.
                   Assert.Equal(0, Enumerable.Range(0, shot.Width * shot.Height).Count(Function(i) shot.GetPixel(i Mod shot.Width, i \ shot.Width) <> again.GetPixel(i Mod shot.Width, i \ shot.Width)))
               End Sub)
    End Sub

    ''' <summary>
    ''' The first frmTexto gets OK while its text box is empty. The form stays visible, a "Type the
    ''' text." message is recorded, and then Cancel closes it.
    ''' </summary>
    <Fact>
    Public Sub TextDialogWithoutTextWarnsAndACancelledTextLeavesItsSlotToTheNext()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbText)
                   Dim stayed As Boolean
                   ' OK runs from the message loop, where the watcher can close the message it shows.
                   Dialogs.WhenShown(Of frmTexto)(Sub(f) f.BeginInvoke(Sub()
                                                                           f.ButtonOK.PerformClick()
                                                                           stayed = f.Visible
                                                                           f.ButtonCancel.PerformClick()
                                                                       End Sub))
                   XMouse.ClickAt(map.Map1, P(300, 200))
                   Assert.True(stayed)
                   Assert.Equal({"Type the text."}, Dialogs.Messages.ToArray())
                   ' map.controlet stays 0 and no green is drawn, so the cancelled text uses no
                   ' slot. The next text then takes it, and the count becomes 1.
                   Assert.Equal(0, map.controlet)
                   Assert.Equal(0, AnnotMap.Count(AnnotMap.Shot(map), AnnotMap.Green, P(300, 188), 60))
                   AnnotMap.AnswerText("Two", 24)
                   XMouse.ClickAt(map.Map1, P(600, 400))
                   Assert.Equal(1, map.controlet)
                   Assert.True(AnnotMap.Count(AnnotMap.Shot(map), AnnotMap.Green, P(600, 388), 40) > 30)
               End Sub)
    End Sub

    ''' <summary>
    ''' The first rectangle's top-edge midpoint is (350,250) and the second's is (200,300). The
    ''' circle dragged from (800,300) to (840,300) has (840,300) on its edge. ClearRect must remove
    ''' only the second rectangle.
    ''' </summary>
    <Fact>
    Public Sub ClearLastTakesOffOnlyTheLatestOfItsKind()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbRect)
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   XMouse.Drag(map.Map1, P(150, 300), P(250, 380))
                   Program.Click(main.mnbCircle)
                   XMouse.Drag(map.Map1, P(800, 300), P(840, 300))
                   Program.Click(main.mnbClearRect)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 250)))
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, P(200, 300)))
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(840, 300)))
               End Sub)
    End Sub

    <Fact>
    Public Sub AHundredRectanglesIsTheMostAMapTakes()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(), main = AnnotMap.Main(map)
                   Program.Click(main.mnbRect)
                   ' With controler at 99, the next rectangle is the hundredth and is accepted.
                   ' The one after it is refused with the message, leaves the count at 100 and is
                   ' not drawn at (200,300).
                   map.controler = 99
                   XMouse.Drag(map.Map1, P(300, 250), P(400, 320))
                   Assert.Empty(Dialogs.Messages)
                   XMouse.Drag(map.Map1, P(150, 300), P(250, 380))
                   Assert.Equal({"You cannot draw more than one hundred rectangles"}, Dialogs.Messages.ToArray())
                   Assert.Equal(100, map.controler)
                   Dim shot = AnnotMap.Shot(map)
                   Assert.True(AnnotMap.Has(shot, AnnotMap.Blue, P(350, 250)))
                   Assert.False(AnnotMap.Has(shot, AnnotMap.Blue, P(200, 300)))
               End Sub)
    End Sub

    ''' <summary>
    ''' Make with active False leaves the legend row unselected. map.ativacao is called before the
    ''' menus are checked; selecting the row and pumping must then enable both menus.
    ''' </summary>
    <Fact>
    Public Sub ClickAndThemeAnnotationWaitForAnActiveTheme()
        UI.Run(Sub()
                   Dim map = AnnotMap.Make(active:=False), main = AnnotMap.Main(map)
                   AnnotMap.MasterMode(main)
                   map.ativacao()
                   Assert.False(main.mnbClikAnnotation.Enabled OrElse main.mnbThemeAnn.Enabled)
                   map.Legenda1.ListView1.Items(0).Selected = True
                   UI.Pump()
                   Assert.True(main.mnbClikAnnotation.Enabled AndAlso main.mnbThemeAnn.Enabled)
               End Sub)
    End Sub
End Class
