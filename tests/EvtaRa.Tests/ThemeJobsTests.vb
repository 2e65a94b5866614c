Imports System.Text.RegularExpressions

''' <summary>
''' A map made through the program's Insert jobs: cities, roads, areas, a query on cities, unique,
''' range and dot thematics on areas, a label theme on cities and an image.
''' </summary>
Public Module ThemeMap
    ''' <summary>
    ''' Set by each Make call and read by Add and by the tests to reach the main form's menu and
    ''' palette buttons; a later Make replaces it.
    ''' </summary>
    Public Main As frmPrincipal

    Public Function Mapa() As frmMapa
        Return mdlGlobal.frmMapa(0)
    End Function

    Private Sub Pick(ByVal combo As ComboBox, ByVal name As String)
        ' IndexOf gives -1 when the name is not listed, and a SelectedIndex of -1 leaves the combo
        ' with nothing selected.
        combo.SelectedIndex = combo.Items.IndexOf(name)
    End Sub

    ''' <summary>Starts the program with one connection on a new shapes folder and adds layers.</summary>
    Public Function Make(ByVal k As Double, ByVal extra As Integer, ByVal ParamArray themes() As String) As frmMapa
        ' Program.Start runs first so that Main exists before any menu is clicked. The shapes
        ' folder is then written, and connection slot 0 is pointed at it.
        Main = Program.Start()
        Dim dir = ThemeData.Shapes(k, extra)
        pconexao(0).Path = dir : pconexao(0).Name = "shapes" : pconexao(0).Ativa = True
        ' Only slot 0 of pconexao is filled in, and the count is set to match it.
        contaconexao = 1
        ' Themes are added in the order given, and that order matters. The query, thematic and
        ' label jobs pick "cities" or "areas" from a combo, so those layers must already be
        ' loaded, as in the call "cities", "roads", "areas", "query".
        For Each t In themes
            Add(t)
        Next
        Return Mapa()
    End Function

    Public Sub Add(ByVal theme As String)
        ' Each branch registers its dialog answer before clicking the menu item, because the click
        ' is what shows the dialog. A name that matches no case only pumps.
        Select Case theme
            Case "cities", "roads", "areas"
                ' The handler fills the dialog, then posts the OK click with BeginInvoke so that
                ' it runs from the dialog's own message loop after the handler returns.
                Dialogs.WhenShown(Of frmConexoes)(Sub(f)
                    ' The selection is cleared first so that only the named file is chosen,
                    ' whatever the list kept from an earlier use.
                    f.ListBoxFile.ClearSelected()
                    f.ListBoxFile.SetSelected(f.ListBoxFile.Items.IndexOf(theme), True)
                    f.BeginInvoke(New Action(Sub() f.ButtonOK.PerformClick()))
                End Sub)
                Program.Click(Main.mnbAddLayer)
            Case "query"
                Dialogs.WhenShown(Of frmFilter)(Sub(f)
                    Pick(f.ComboBoxLayers, "cities")
                    f.ListBoxFields.SelectedIndex = f.ListBoxFields.Items.IndexOf("POP")
                    ' The cities carry POP 10 to 50 in steps of 10, so this keeps the last three,
                    ' Gamma, Delta and Epsilon; the export test checks exactly those three names.
                    f.RichTextBoxSQL.Text = "POP > 20 "
                    f.TextBoxQueryName.Text = "query"
                    f.BeginInvoke(New Action(Sub() f.ButtonOK.PerformClick()))
                End Sub)
                Program.Click(Main.mnbAddQuery)
            Case "unique", "range", "dot", "prange"
                Dialogs.WhenShown(Of frmTematico)(Sub(f)
                    ' Only "prange" is built on the point layer; "unique", "range" and "dot" all
                    ' work on the areas polygons.
                    Pick(f.ComboBoxLayers, If(theme = "prange", "cities", "areas"))
                    ' EndsWith picks up both "range" and "prange". "unique" keeps the default
                    ' choice of the radio buttons.
                    If theme.EndsWith("range") Then f.RadioButtonRange.Checked = True
                    If theme = "dot" Then f.RadioButtonDot.Checked = True
                    ' The unique theme classes on the text field KIND (A, B, C on the areas);
                    ' every other kind works on the numeric POP.
                    f.ListBoxFields.SelectedIndex = f.ListBoxFields.Items.IndexOf(If(theme = "unique", "KIND", "POP"))
                    ' The name typed here becomes the legend row text, and Activate later finds
                    ' the theme by that text.
                    f.TextBoxQueryName.Text = theme
                    f.BeginInvoke(New Action(Sub() f.ButtonOK.PerformClick()))
                End Sub)
                Program.Click(Main.mnbAddThematic)
            Case "label"
                Dialogs.WhenShown(Of frmLabel)(Sub(f)
                    Pick(f.ComboBoxLayers, "cities")
                    f.ListBoxFields.SelectedIndex = f.ListBoxFields.Items.IndexOf("NAME")
                    f.TextBoxQueryName.Text = "label"
                    f.BeginInvoke(New Action(Sub() f.ButtonOK.PerformClick()))
                End Sub)
                Program.Click(Main.mnbAddLabel)
            Case "image"
                ' The file dialog's answer is queued before the click that opens it. The tests
                ' find this layer's legend row as "photo".
                Dim file = TestData.Image()
                Dialogs.AnswerFile(file)
                Program.Click(Main.mnbAddImage)
        End Select
        ' Pumping lets the posted OK clicks and the redraws they cause run before the caller
        ' inspects the map.
        UI.Pump(100)
    End Sub

    ''' <summary>
    ''' Walks the tree depth first, each control followed by all of its own descendants, so buttons
    ''' nested in panels are found too.
    ''' </summary>
    Public Function Descendants(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x)
            l.AddRange(Descendants(x))
        Next
        Return l
    End Function

    ''' <summary>Makes the named theme active by selecting its legend row, as a click does.</summary>
    Public Sub Activate(ByVal name As String)
        Dim lv = Mapa().Legenda1.ListView1
        ' Clearing first leaves exactly one row selected. First throws if no row carries the name,
        ' which fails the calling test at once.
        lv.SelectedItems.Clear()
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).Selected = True
        UI.Pump()
    End Sub

    Public Function Rows() As String()
        ' Rows are listed top to bottom, so the newest theme normally comes first.
        Return Mapa().Legenda1.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Public Function Active() As frmMapa.Tema
        ' ptema is indexed by TemaAtivo, which the legend selection sets.
        Return Mapa().ptema(Mapa().TemaAtivo)
    End Function

    ''' <summary>The colour (RGB) the screen shows at a map point of the first map, once it has drawn.</summary>
    Public Function Seen(ByVal x As Double, ByVal y As Double) As Integer
        ' The pump gives the map time to redraw, since the colour is read from the real screen and
        ' not from the theme's settings. The result is RGB with the alpha byte masked off.
        UI.Pump(200)
        Return ThemeJobsTests.ScreenCentre(Mapa().Map1, New System.Drawing.Rectangle(AnnotMap.Px(Mapa(), x, y), New System.Drawing.Size(1, 1)))
    End Function
End Module

''' <summary>TestData's shapes with KIND as text; f scales every coordinate, extra adds points to cities.</summary>
Public Module ThemeData
    ''' <summary>
    ''' One shared factory builds every geometry written by Shapes.
    ''' </summary>
    Private ReadOnly gf As New NetTopologySuite.Geometries.GeometryFactory()

    Private Function P(ByVal x As Double, ByVal y As Double) As NetTopologySuite.Geometries.Coordinate
        Return New NetTopologySuite.Geometries.Coordinate(x, y)
    End Function

    ''' <summary>
    ''' kv is read in pairs, name then value. For example, "NAME", "North", "LANES", 2 gives two
    ''' attributes.
    ''' </summary>
    Private Function F(ByVal g As NetTopologySuite.Geometries.Geometry, ByVal ParamArray kv() As Object) As NetTopologySuite.Features.IFeature
        Dim a As New NetTopologySuite.Features.AttributesTable
        For i = 0 To kv.Length - 1 Step 2
            a.Add(CStr(kv(i)), kv(i + 1))
        Next
        Return New NetTopologySuite.Features.Feature(g, a)
    End Function

    Public Function Shapes(Optional ByVal k As Double = 1, Optional ByVal extra As Integer = 0) As String
        ' Every call writes a new folder, so maps made by different tests never share files.
        Dim dir = TestData.NewFolder("theme")
        Dim names = {"Alpha", "Beta", "Gamma", "Delta", "Epsilon"}
        Dim cities As New List(Of NetTopologySuite.Features.IFeature)
        ' There are 5 + extra cities. Position and name repeat every five through Mod, while POP
        ' keeps growing, so extra = 20000 gives 20005 points.
        For i = 0 To 4 + extra
            ' For example, i = 2 gives the point (-46, -18) times k, named Gamma, with POP 30 and
            ' KIND "A", because even i gives "A" and odd i gives "B". The city i = 4 lies at (-42,
            ' -16), which the KML test looks for.
            cities.Add(F(gf.CreatePoint(P((-50 + (i Mod 5) * 2) * k, (-20 + (i Mod 5)) * k)), "NAME", names(i Mod 5), "POP", (i + 1) * 10, "KIND", If(i Mod 2 = 0, "A", "B")))
        Next
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(cities, IO.Path.Combine(dir, "cities.shp"))
        ' North runs from Alpha's spot to Gamma's. South bends from (-42, -16) down to (-42, -20),
        ' and the line test checks for "-42,-16,0".
        Dim roads As New List(Of NetTopologySuite.Features.IFeature) From {
            F(gf.CreateLineString({P(-50 * k, -20 * k), P(-46 * k, -18 * k)}), "NAME", "North", "LANES", 2),
            F(gf.CreateLineString({P(-46 * k, -18 * k), P(-42 * k, -16 * k), P(-42 * k, -20 * k)}), "NAME", "South", "LANES", 4)}
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(roads, IO.Path.Combine(dir, "roads.shp"))
        Dim areas As New List(Of NetTopologySuite.Features.IFeature)
        ' There are three squares, 3 wide and 4 tall, from y = -21 to -17, starting at x = -51,
        ' -47 and -43. The full extent is therefore -51 to -40, which the zoom test relies on.
        For i = 0 To 2
            Dim x = -51 + i * 4
            ' The ring ends on its first point to close the polygon. Area i gets POP (i + 1) *
            ' 100, so 100, 200 and 300, and KIND is the i-th letter of "ABC".
            areas.Add(F(gf.CreatePolygon({P(x * k, -21 * k), P(x * k, -17 * k), P((x + 3) * k, -17 * k), P((x + 3) * k, -21 * k), P(x * k, -21 * k)}), "NAME", "Area" & i, "POP", (i + 1) * 100, "KIND", "ABC".Substring(i, 1)))
        Next
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(areas, IO.Path.Combine(dir, "areas.shp"))
        Return dir
    End Function
End Module

Public Class ThemeJobsTests
    ''' <summary>Legend rows, map layers and ptema agree: row i is layer i is ptema(n - 1 - i).</summary>
    Private Shared Sub AssertOrder(ByVal ParamArray names() As String)
        Dim m = ThemeMap.Mapa()
        Assert.Equal(names, ThemeMap.Rows())
        For i = 0 To names.Length - 1
            Assert.Same(If(CObj(m.ptema(names.Length - 1 - i).pTema), m.ptema(names.Length - 1 - i).pImagem), m.Map1.Layers.Item(i))
        Next
    End Sub

    <Fact>
    Public Sub MoveThemeTopUpDownBottomKeepsMapAndLegendTogether()
        UI.Run(Sub()
            ' ptema keeps the order in which themes were added, while the legend shows the newest
            ' on top, so "photo" leads and "cities" comes last.
            Dim m = ThemeMap.Make(1, 0, "cities", "roads", "areas", "query", "unique", "range", "dot", "label", "image")
            AssertOrder("photo", "label", "dot", "range", "unique", "query", "areas", "roads", "cities")
            ThemeMap.Activate("cities")
            ' Cities goes from the bottom to the top, then down one step below photo, then to the
            ' bottom, then up one step above roads. Each move must reorder the legend, the map
            ' layers and ptema together.
            Program.Click(ThemeMap.Main.mnbMoveTop)
            AssertOrder("cities", "photo", "label", "dot", "range", "unique", "query", "areas", "roads")
            Program.Click(ThemeMap.Main.mnbMoveDown)
            AssertOrder("photo", "cities", "label", "dot", "range", "unique", "query", "areas", "roads")
            Program.Click(ThemeMap.Main.mnbMoveBottom)
            AssertOrder("photo", "label", "dot", "range", "unique", "query", "areas", "roads", "cities")
            Program.Click(ThemeMap.Main.mnbMoveUp)
            AssertOrder("photo", "label", "dot", "range", "unique", "query", "areas", "cities", "roads")
            ' The active theme follows cities through every move, so the moves track the object
            ' and not a row position.
            Assert.Equal("cities", ThemeMap.Active().NomeLegenda)
            ' Messages collects the message boxes shown; the moves must raise none.
            Assert.Empty(Dialogs.Messages)
        End Sub)
    End Sub

    <Fact>
    Public Sub DisplayLabelAndByScaleToggleWhatTheMapDraws()
        UI.Run(Sub()
            ' With "unique" added last, cities is legend row 1 and ptema(0).
            Dim m = ThemeMap.Make(1, 0, "cities", "unique")
            ThemeMap.Activate("cities")
            ' The first click hides the theme and clears its check box; the second brings both
            ' back.
            Program.Click(ThemeMap.Main.mnbDisplay)
            UI.Pump(200)
            Assert.False(m.Legenda1.ListView1.Items(1).Checked)
            Assert.False(m.ptema(0).pTema.Visible)
            Program.Click(ThemeMap.Main.mnbDisplay)
            UI.Pump(200)
            Assert.True(m.Legenda1.ListView1.Items(1).Checked)
            Assert.True(m.ptema(0).pTema.Visible)
            ' Labels: a plain theme's renderer becomes its label placer and back.
            Program.Click(ThemeMap.Main.mnbLabel)
            ' Assert.Same checks that the label placer itself is installed, not a copy.
            Assert.Same(m.ptema(0).pLabel, m.ptema(0).pTema.Renderer)
            Program.Click(ThemeMap.Main.mnbLabel)
            Assert.IsAssignableFrom(Of MapObjectsLT2.LabelPlacer)(m.ptema(0).pTema.Renderer)
            Assert.NotSame(m.ptema(0).pLabel, m.ptema(0).pTema.Renderer)
            ' With labels on, and after on and off, a field is drawn in its own colour over the thematic below it.
            ThemeMap.Add("areas")
            ThemeMap.Activate("areas")
            ' Areas is the third theme added, so it is ptema(2). Its colour is stored as an OLE
            ' value in BGR order, so FromOle and the mask turn it into the RGB that Seen reports.
            ' The point (-49.5, -19) lies inside Area0, which spans x -51 to -48 and y -21 to -17.
            Dim campo = System.Drawing.ColorTranslator.FromOle(CInt(m.ptema(2).pTema.Symbol.Color)).ToArgb() And &HFFFFFF
            Program.Click(ThemeMap.Main.mnbLabel)
            Assert.Equal(campo, ThemeMap.Seen(-49.5, -19))
            Program.Click(ThemeMap.Main.mnbLabel)
            Assert.Equal(campo, ThemeMap.Seen(-49.5, -19))
            ' A thematic theme's group gains and loses the label placer.
            ThemeMap.Activate("unique")
            ' The group is taken once and checked after each click, so the label placer is added
            ' to and removed from this same object.
            Dim grupo = CType(m.ptema(1).pTema.Renderer, MapObjectsLT2.GroupRenderer)
            Program.Click(ThemeMap.Main.mnbLabel)
            Assert.Equal(2, grupo.Count)
            Program.Click(ThemeMap.Main.mnbLabel)
            Assert.Equal(1, grupo.Count)
            ' By scale: outside its range the theme is not drawn.
            m.ptema(1).EscalaMax = 2
            Program.Click(ThemeMap.Main.mnbByScale)
            UI.Pump(200)
            Assert.False(m.ptema(1).pTema.Visible)
            Program.Click(ThemeMap.Main.mnbByScale)
            UI.Pump(200)
            Assert.True(m.ptema(1).pTema.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub ScaleBoundsFromTheCurrentScaleAndTheScaleRangeDialog()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "cities")
            ThemeMap.Activate("cities")
            ' Both menu items take the scale now shown, so the minimum and maximum come out equal.
            Dim escala = m.Escala.RFScale
            Assert.True(escala > 1)
            Program.Click(ThemeMap.Main.mnbSetMaximum)
            Program.Click(ThemeMap.Main.mnbSetMinimum)
            Assert.Equal({escala, escala}, {m.ptema(0).EscalaMax, m.ptema(0).EscalaMin})
            ' Scale Range refuses min >= max, then stores a good range with display by scale.
            Dim escalas As frmEscala = Nothing
            ' The first answer asks for minimum 5000 and maximum 100. The dialog refuses it with
            ' one message and stays open, and its form is kept so the timer can reach it.
            Dialogs.WhenShown(Of frmEscala)(Sub(f)
                escalas = f
                f.ComboBox1.Text = "5000" : f.ComboBox2.Text = "100"
                f.BeginInvoke(New Action(Sub() f.Button1.PerformClick()))
            End Sub)
            ' The timer is started before the menu click because that click blocks until the
            ' dialog closes. The timer still fires from the dialog's loop, fixes the maximum to
            ' 90000, ticks display by scale and presses OK again.
            Dim late = New Timer With {.Interval = 400, .Enabled = True}
            AddHandler late.Tick, Sub()
                late.Stop()
                escalas.ComboBox2.Text = "90000" : escalas.CheckBoxDisplay.Checked = True
                escalas.Button1.PerformClick()
                End Sub
            Program.Click(ThemeMap.Main.mnbScaleRange)
            ' Only the refused first attempt raises a message.
            Assert.Single(Dialogs.Messages)
            Assert.Equal({5000.0, 90000.0}, {m.ptema(0).EscalaMin, m.ptema(0).EscalaMax})
            Assert.True(m.ptema(0).blnTemaE)
            ' The listed scales are written with dots between the thousands.
            Dialogs.WhenShown(Of frmEscala)(Sub(f)
                ' The list offers scales with dots between the thousands, so "1.000" must be read
                ' as 1000 and "1.000.000" as 1000000.
                f.ComboBox1.SelectedItem = "1.000" : f.ComboBox2.SelectedItem = "1.000.000"
                f.BeginInvoke(New Action(Sub()
                    f.Button1.PerformClick()
                    ' If OK is refused, the dialog is closed so that the blocking menu click
                    ' returns and the assertion reports the failure.
                    If f.Visible Then f.Close()
                End Sub))
            End Sub)
            Program.Click(ThemeMap.Main.mnbScaleRange)
            Assert.Equal({1000.0, 1000000.0}, {m.ptema(0).EscalaMin, m.ptema(0).EscalaMax})
        End Sub)
    End Sub

    <Fact>
    Public Sub ZoomToTheActiveTheme()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "cities", "areas")
            ThemeMap.Activate("areas")
            Program.Click(ThemeMap.Main.mnbZoomActive)
            Dim r = m.Map1.Extent
            ' The areas span x -51 to -40 and y -21 to -17. Right < -30 checks that the view fits
            ' the theme and is not the whole map.
            Assert.True(r.Left <= -51 AndAlso r.Right >= -40 AndAlso r.Right < -30 AndAlso r.Top >= -17 AndAlso r.Bottom <= -21)
        End Sub)
    End Sub
    ''' <summary>Export to Google Earth KML of the active theme into a new file; the text written, or Nothing.</summary>
    Private Shared Function Kml(ByVal theme As String, Optional ByVal nome As String = "NAME", Optional ByVal desc As String = "", Optional ByVal comCampo As Boolean = False) As String
        ThemeMap.Activate(theme)
        Dim file = IO.Path.Combine(TestData.NewFolder("kml"), theme & ".kml")
        Dialogs.AnswerFile(file)
        Dialogs.WhenShown(Of frmFieldList)(Sub(f)
            f.cbNome.Text = nome : f.cbDescricao.Text = desc : f.chCampo.Checked = comCampo
            f.BeginInvoke(New Action(Sub() f.btOK.PerformClick()))
        End Sub)
        Program.Click(ThemeMap.Main.mnbExportGoogle)
        UI.Pump(300)
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
    End Function

    Private Shared Function Count(ByVal text As String, ByVal part As String) As Integer
        ' This counts occurrences by how much shorter the text gets once they are removed. For
        ' example, "<a><a>" with part "<a>" gives (6 - 0) \ 3 = 2.
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

    <Fact>
    Public Sub ExportPointsLinesPolygonsAndAQueryToKmlWithNameAndDescription()
        UI.Run(Sub()
            ThemeMap.Make(1, 0, "cities", "roads", "areas", "query")
            Dim k = Kml("cities", "NAME", "POP", True)
            Assert.StartsWith("<?xml version=""1.0"" encoding=""UTF-8""?>", k)
            ' Dropping CR makes the check hold whether lines end in LF or CRLF.
            Assert.Contains("<Document>" & vbLf & "<name>cities.kml</name>", k.Replace(vbCr, ""))
            Assert.Equal(5, Count(k, "<Placemark>"))
            ' LF is first widened to CRLF, then a doubled CR from text that already had CRLF is
            ' collapsed, so either ending matches.
            Assert.Contains("<name><![CDATA[Alpha]]></name>" & vbCrLf & "<description><![CDATA[POP = 10]]></description>", k.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
            ' City i = 4 lies at (-42, -16), and the height is written as 0.
            Assert.Contains("<coordinates>-42,-16,0</coordinates>", k)
            Assert.Contains("<IconStyle>", k)
            k = Kml("roads", "LANES", "NAME")
            Assert.Equal(2, Count(k, "<LineString>"))
            Assert.Contains("<description><![CDATA[South]]></description>", k)
            Assert.Contains("-42,-16,0", k)
            Assert.Contains("<LineStyle>", k)
            k = Kml("areas")
            Assert.Equal(3, Count(k, "<Polygon>"))
            Assert.Contains("<name><![CDATA[Area2]]></name>", k)
            Assert.Contains("-43,-21,0", k)
            Assert.Contains("<PolyStyle>", k)
            k = Kml("query")
            ' Only the features kept by "POP > 20 " are exported, in file order.
            Assert.Equal({"Gamma", "Delta", "Epsilon"}, Regex.Matches(k, "<name><!\[CDATA\[(\w+)").Cast(Of Match)().Select(Function(x) x.Groups(1).Value).ToArray())
            Assert.Empty(Dialogs.Messages)
        End Sub)
    End Sub

    <Fact>
    Public Sub ExportUniqueAndRangeThemesWritesAStylePerValueAndAFolderPerClass()
        UI.Run(Sub()
            ThemeMap.Make(1, 0, "unique", "range", "prange")
            Dim k = Kml("unique")
            ' The values A, B and C give one style each, and their fill colours must all differ.
            Assert.Equal(3, Count(k, "<Style id="))
            Assert.Equal(3, Count(k, "<Polygon>"))
            Dim colors = Regex.Matches(k, "<PolyStyle>\s*<color>(\w+)").Cast(Of Match)().Select(Function(x) x.Groups(1).Value).Distinct()
            Assert.Equal(3, colors.Count())
            k = Kml("range")
            ' Range classes are written as folders named "Range 1" to "Range 3".
            Assert.Equal({"Range 1", "Range 2", "Range 3"}, Regex.Matches(k, "<name>(Range \d)</name>").Cast(Of Match)().Select(Function(x) x.Groups(1).Value).ToArray())
            Assert.Equal(3, Count(k, "<Polygon>"))
            ' Point classes take the icon of their own marker style.
            ThemeMap.Activate("prange")
            Dim classes = CType(ThemeMap.Active().pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0)
            ' Giving class j the marker style j makes the three classes distinct, so each should
            ' point to its own icon file.
            For j = 0 To 2 : classes.Symbol(j).Style = j : Next
            k = Kml("prange")
            Assert.Equal(3, Regex.Matches(k, "<href>([^<]+)</href>").Cast(Of Match)().Select(Function(x) x.Groups(1).Value).Distinct().Count())
        End Sub)
    End Sub

    <Fact>
    Public Sub ExportRefusesDotTextAndImageThemesAndWarnsOutsideDegreesOrWhenLarge()
        UI.Run(Sub()
            ThemeMap.Make(1, 0, "dot", "label", "image")
            ' All three kinds are refused with no file written, and every refusal shows the same
            ' message.
            Assert.Null(Kml("dot"))
            Assert.Null(Kml("label"))
            Assert.Null(Kml("photo"))
            Assert.Equal(3, Dialogs.Messages.Count)
            Assert.All(Dialogs.Messages, Sub(x) Assert.Equal(Dialogs.Messages(0), x))
            ' Projected coordinates: a warning; Cancel writes nothing.
            ThemeMap.Make(100000, 0, "areas")
            Dialogs.Answer = DialogResult.Cancel
            Assert.Null(Kml("areas"))
            ' The messages are read from the main form's msg array by reflection, so the test
            ' compares against the program's own text.
            Dim msg = CType(Program.GetField(ThemeMap.Main, "msg"), String())
            Assert.Equal({msg(33)}, Dialogs.Messages)
            ' More than 20000 points: a warning; OK writes them all.
            ThemeMap.Make(1, 20000, "cities")
            Dim k = Kml("cities")
            Assert.Equal({msg(32)}, Dialogs.Messages)
            ' Every city is written once the size warning is accepted.
            Assert.Equal(20005, Count(k, "<Placemark>"))
        End Sub)
    End Sub

    <Fact>
    Public Sub SeeThematicSymbolsListsValuesOrRangesWithIcons()
        UI.Run(Sub()
            ThemeMap.Make(1, 0, "unique", "range")
            ' These are filled inside the dialog handler and read after the blocking click
            ' returns.
            Dim items As String() = Nothing, icons As Integer, seen As Integer() = Nothing
            For Each t In {"unique", "range"}
                ThemeMap.Activate(t)
                Dialogs.WhenShown(Of frmRenders)(Sub(f)
                    items = f.lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                    icons = f.il.Images.Count
                    ' The centre of each row's icon as the list draws it on the screen.
                    UI.Pump(200)
                    ' Each row's icon is sampled on the screen at its centre, so the check covers
                    ' what the list really draws.
                    seen = f.lv.Items.Cast(Of ListViewItem)().Select(Function(i) ScreenCentre(f.lv, i.GetBounds(ItemBoundsPortion.Icon))).ToArray()
                    f.BeginInvoke(New Action(Sub() f.btClose.PerformClick()))
                End Sub)
                Program.Click(ThemeMap.Main.mnbSee)
                If t = "unique" Then Assert.Equal({"A", "B", "C"}, items)
                Assert.Equal(3, icons)
                Dim classes = CType(ThemeMap.Active().pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0)
                ' The class symbols hold OLE colours, and FromOle plus the mask turns them into
                ' the screen's RGB for comparison.
                Assert.Equal(Enumerable.Range(0, 3).Select(Function(j) Drawing.ColorTranslator.FromOle(CInt(classes.Symbol(j).Color)).ToArgb() And &HFFFFFF), seen)
            Next
            Assert.Equal(3, items.Length)
            ' After the loop, items holds the range theme's rows. They span the areas' POP, 100 to
            ' 300, written with six decimals.
            Assert.StartsWith("100.000000 - ", items(0))
            Assert.EndsWith(" - 300.000000", items(2))
        End Sub)
    End Sub
    ''' <summary>Opens the active theme's properties; act fills the dialog, whose OK is then clicked.</summary>
    Private Shared Sub Properties(Of T As Form)(ByVal theme As String, ByVal act As Action(Of T), ByVal ok As String)
        ' Work inside the dialog runs from a posted action, so its exceptions are caught there.
        ' The dialog is closed so that the blocking click returns, and the error is rethrown
        ' afterwards on the test's side.
        ThemeMap.Activate(theme)
        Dim failure As Exception = Nothing
        Dialogs.WhenShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
            Try
                act(f)
                ' The OK button is looked up by name as a property, public or not, so each caller
                ' can name its form's button as a string.
                Press(CType(f.GetType().GetProperty(ok, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).GetValue(f), Button))
            Catch ex As Exception
                failure = ex
                f.Close()
            End Try
        End Sub)))
        Program.Click(ThemeMap.Main.mnbPropertiesLeg)
        UI.Pump(200)
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ''' <summary>Clicks a button as the user does once its tab is shown.</summary>
    Private Shared Sub Press(ByVal b As Button)
        ' OnClick is called directly because PerformClick does nothing on a button that cannot be
        ' selected, such as one on a tab that is not shown.
        Program.CallMember(b, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Centre(ByVal b As System.Drawing.Bitmap) As Integer
        Return b.GetPixel(b.Width \ 2, b.Height \ 2).ToArgb() And &HFFFFFF
    End Function

    ''' <summary>The centre pixel of rectangle r of control c, as the screen shows it.</summary>
    Friend Shared Function ScreenCentre(ByVal c As Control, ByVal r As Drawing.Rectangle) As Integer
        ' CopyFromScreen reads the real screen, so the control must be visible and uncovered at
        ' that spot.
        Using b As New Drawing.Bitmap(r.Width, r.Height)
            Using g = Drawing.Graphics.FromImage(b)
                g.CopyFromScreen(c.PointToScreen(r.Location), Drawing.Point.Empty, r.Size)
            End Using
            Return Centre(b)
        End Using
    End Function

    <Fact>
    Public Sub StylePropertiesChangeTheSymbolTheLegendIconAndTheQuery()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "areas", "query", "cities")
            Properties(Of frmStilo)("areas", Sub(f)
                f.PictureBoxcolorfill.BackColor = System.Drawing.Color.Red
                f.ComboBoxField.SelectedItem = "POP"
            End Sub, "Button1")
            Assert.Equal("POP", m.ptema(0).pLabel.Field)
            ' Red is stored as OLE 255 (BGR), while the legend icon's centre pixel reads RGB
            ' &HFF0000.
            Assert.Equal(255UI, m.ptema(0).pTema.Symbol.Color)
            Assert.Equal(&HFF0000, Centre(m.ptema(0).Figura))
            Assert.Equal(&HFF0000, ThemeMap.Seen(-49.5, -19))
            ' The query tab's Edit Query opens frmStiloFilter; the new expression is run on OK.
            Properties(Of frmStilo)("query", Sub(f)
                Dialogs.WhenShown(Of frmStiloFilter)(Sub(q) q.BeginInvoke(New Action(Sub()
                    q.ListBoxFields.SelectedIndex = 0
                    q.RichTextBoxSQL.Text = "POP > 40 "
                    q.ButtonOK.PerformClick()
                End Sub)))
                Press(f.btEditQuery)
            End Sub, "Button1")
            Assert.Equal(1, m.ptema(1).RecordsQuery.Count)
            Assert.Equal(-42.0, m.ptema(1).Rectangle.Left)
            ' A point layer, its character list as it opened: the town is drawn in its new colour.
            Properties(Of frmStilo)("cities", Sub(f) f.PictureBoxcolorpoint.BackColor = System.Drawing.Color.Blue, "Button1")
            Assert.Equal(&HFF, ThemeMap.Seen(-50, -20))
            Assert.Empty(Dialogs.Messages)
        End Sub)
    End Sub

    <Fact>
    Public Sub ThematicPropertiesEditValuesRangesAndDots()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "unique", "range", "dot")
            ' Unique: a double click on a value opens frmStilos for its symbol.
            Properties(Of frmStiloTematico)("unique", Sub(f)
                Dialogs.WhenShown(Of frmStilos)(Sub(s) s.BeginInvoke(New Action(Sub()
                    s.PictureBoxcolorfill.BackColor = System.Drawing.Color.Lime
                    s.btOK.PerformClick()
                End Sub)))
                ' Row 1 is value B. The double click handler is called directly, and Lime gives
                ' &HFF00 in both BGR and RGB.
                f.lvrender.Items(1).Selected = True
                f.ComboBoxField.SelectedItem = "NAME" : f.CheckBoxDisplay.Checked = True
                Program.CallMember(f, "lvrender_DoubleClick", f.lvrender, EventArgs.Empty)
            End Sub, "btOK")
            Dim vm = CType(CType(m.ptema(0).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0), MapObjectsLT2.ValueMapRenderer)
            Assert.Equal(CUInt(&HFF00), vm.Symbol(1).Color)
            Assert.Equal("NAME", CType(CType(m.ptema(0).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(1), MapObjectsLT2.LabelPlacer).Field)
            ' Ranges: custom breaks from frmCustom on a quantile theme; then equal intervals with a colour ramp.
            Properties(Of frmStiloTematico)("range", Sub(f)
                Dialogs.WhenShown(Of frmCustom)(Sub(c) c.BeginInvoke(New Action(Sub()
                    ' Find searches nested controls for the first class's maximum box.
                    c.Controls.Find("textoMax0", True)(0).Text = "150"
                    c.btOk.PerformClick()
                End Sub)))
                Press(f.btCustom)
            End Sub, "btOK")
            Dim cb = Function() CType(CType(m.ptema(1).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0), MapObjectsLT2.ClassBreaksRenderer)
            Assert.Equal(150.0, cb().Break(0))
            ' A maximum above the next break is refused and its box goes back to the old value.
            Properties(Of frmStiloTematico)("range", Sub(f)
                Dialogs.WhenShown(Of frmCustom)(Sub(c) c.BeginInvoke(New Action(Sub()
                    Dim box = c.Controls.Find("textoMax0", True)(0)
                    box.Text = "250"
                    ' The lost-focus handler is called directly, since setting Text alone moves no
                    ' focus. It must put the box back to 150 before OK.
                    Program.CallMember(c, "perdeFocoMax", box, EventArgs.Empty)
                    c.btOk.PerformClick()
                End Sub)))
                Press(f.btCustom)
            End Sub, "btOK")
            Assert.Equal(150.0, cb().Break(0))
            Properties(Of frmStiloTematico)("range", Sub(f)
                f.cbClassification.Text = f.msg(2)
                f.cbApllyColorRange.Checked = True : f.pbCorInicial.BackColor = System.Drawing.Color.Blue : f.pbCorFinal.BackColor = System.Drawing.Color.Red
            End Sub, "btOK")
            ' Equal intervals over POP 100 to 300 step by 200 / 3, about 66.67, giving breaks near
            ' 166.67 and 233.33. The values are rounded to six places before comparing.
            Assert.Equal({166.666668, 233.333334}, {cb().Break(0), cb().Break(1)}.Select(Function(x) Math.Round(x, 6)))
            ' The ramp runs from blue to red: blue is &HFF0000 and red is 255 in OLE order, on the
            ' first and last of the three classes.
            Assert.Equal({&HFF0000UI, 255UI}, {cb().Symbol(0).Color, cb().Symbol(2).Color})
            ' A new class count, then custom values: the custom breaks are kept.
            Properties(Of frmStiloTematico)("range", Sub(f)
                ' Two classes need one break; the custom value 140 must survive the count change.
                f.nudRanges.Value = 2
                Dialogs.WhenShown(Of frmCustom)(Sub(c) c.BeginInvoke(New Action(Sub()
                    c.Controls.Find("textoMax0", True)(0).Text = "140"
                    c.btOk.PerformClick()
                End Sub)))
                Press(f.btCustom)
            End Sub, "btOK")
            Assert.Equal({1, 140.0}, {cb().BreakCount, cb().Break(0)})
            Assert.Equal("CUSTOM", m.ptema(1).TipoRange)
            ' Point ranges by quantile with a size ramp.
            ThemeMap.Add("prange")
            Properties(Of frmStiloTematico)("prange", Sub(f)
                f.cbClassification.Text = f.msg(1)
                f.cbApplySize.Checked = True : f.nudSimboloInicial.Value = 2 : f.nudSimboloFinal.Value = 10
            End Sub, "btOK")
            ' Prange is the fourth theme added, so it is ptema(3).
            Dim pr = CType(CType(m.ptema(3).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0), MapObjectsLT2.ClassBreaksRenderer)
            ' With n breaks there are n + 1 symbols, so Symbol(BreakCount) is the last class,
            ' sized 10.
            Assert.Equal({2.0, 10.0}, {pr.Symbol(0).Size, pr.Symbol(pr.BreakCount).Size})
            Assert.Equal("QUANTILE", m.ptema(3).TipoRange)
            ' Dot density: colour and size.
            Properties(Of frmStiloTematico)("dot", Sub(f)
                f.pbDotColor.BackColor = System.Drawing.Color.Red
                f.nudDotSize.Value = 5
            End Sub, "btOK")
            Dim dot = CType(CType(m.ptema(2).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0), MapObjectsLT2.DotDensityRenderer)
            ' Red is 255 as an OLE colour.
            Assert.Equal({255, 5}, {CInt(dot.DotColor), CInt(dot.DotSize)})
        End Sub)
    End Sub

    <Fact>
    Public Sub LabelAndImagePropertiesChangeTheirLayers()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "label", "image")
            Properties(Of frmEditLabel)("label", Sub(f)
                f.ListBoxFields.SelectedItem = "POP"
                f.CheckBoxFlip.Checked = True
            End Sub, "ButtonOK")
            Dim lr = CType(m.ptema(0).pTema.Renderer, MapObjectsLT2.LabelRenderer)
            Assert.Equal("POP", lr.Field)
            Assert.True(lr.Flip)
            Properties(Of frmImageProp)("photo", Sub(f)
                f.CheckBox2.Checked = True
                f.Button4.BackColor = System.Drawing.Color.Blue
            End Sub, "Button1")
            Assert.True(m.ptema(1).pImagem.Transparent)
            ' The transparent colour is stored in OLE order, so blue reads &HFF0000.
            Assert.Equal(&HFF0000UI, m.ptema(1).pImagem.TransparentColor)
        End Sub)
    End Sub

    <Fact>
    Public Sub PaletteRecoloursFillOrOutlineAndOthersColors()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "areas", "query")
            ThemeMap.Activate("areas")
            Program.Click(ThemeMap.Main.btFill)
            ' The fill/outline toggle decides which part the palette button recolours. The outline
            ' click at the next step must leave the red fill at 255.
            Program.Click(ThemeMap.Main.bt255_0_0)
            Assert.Equal(255UI, m.ptema(0).pTema.Symbol.Color)
            Assert.Equal(&HFF0000, Centre(m.ptema(0).Figura))
            Program.Click(ThemeMap.Main.btOutline)
            Program.Click(ThemeMap.Main.bt0_0_255)
            Assert.Equal(&HFF0000UI, m.ptema(0).pTema.Symbol.OutlineColor)
            Assert.Equal(255UI, m.ptema(0).pTema.Symbol.Color)
            ' A query theme: every class of its value map.
            ThemeMap.Activate("query")
            Program.Click(ThemeMap.Main.btFill)
            ' The colour dialog is caught as a plain Form. Main's cd is given lime and the
            ' dialog's OK button, found by its text among nested controls, is clicked.
            Dialogs.WhenShown(Of Form)(Sub(f)
                ThemeMap.Main.cd.Color = System.Drawing.Color.Lime
                f.BeginInvoke(New Action(Sub() ThemeMap.Descendants(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()))
            End Sub)
            Program.Click(ThemeMap.Main.btAllColors)
            Dim vm = CType(CType(m.ptema(1).pTema.Renderer, MapObjectsLT2.GroupRenderer).Renderer(0), MapObjectsLT2.ValueMapRenderer)
            ' Every value class of the query's value map must take the one chosen colour.
            Assert.All(Enumerable.Range(0, vm.ValueCount), Sub(i) Assert.Equal(CUInt(&HFF00), vm.Symbol(i).Color))
        End Sub)
    End Sub

    <Fact>
    Public Sub RenameEditsTheActiveLegendRow()
        UI.Run(Sub()
            Dim m = ThemeMap.Make(1, 0, "cities", "roads")
            ThemeMap.Activate("cities")
            Program.Click(ThemeMap.Main.mnbRename)
            ' The edit box lives in the list's own item area, which Windows Forms on Mono keeps out of Controls.
            Dim area = Program.GetField(m.Legenda1.ListView1, "item_control")
            Dim editor = CType(Program.GetField(area, "edit_text_box"), TextBox)
            editor.Text = "towns"
            ' The editing-finished handler is called directly to commit the new text, as leaving
            ' the box would.
            Program.CallMember(editor, "OnEditingFinished", EventArgs.Empty)
            UI.Pump(200)
            ' Roads was added last, so it stays above the renamed row.
            Assert.Equal({"roads", "towns"}, ThemeMap.Rows())
            Assert.Equal("towns", m.ptema(0).NomeLegenda)
        End Sub)
    End Sub
End Class

