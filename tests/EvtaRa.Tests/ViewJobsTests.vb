Imports System.Diagnostics
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.IO.Esri

''' <summary>
''' A map with areas (three 3x4 squares, POP 100/200/300) under cities (five points), and the
''' mouse and keys of the X display, driven with xdotool as a user would.
''' </summary>
Public Module ViewKit
    ''' <summary>Areas and cities with NAME and POP only: the Information tool's field list is checked whole.</summary>
    Public Function Shapes() As String
        ' Both layers are written to a new folder from TestData, so each call makes its own pair
        ' of shapefiles and no two tests share files.
        Dim gf As New GeometryFactory(), dir = TestData.NewFolder("view")
        Dim cities As New List(Of IFeature), areas As New List(Of IFeature)
        ' City i sits at (-50 + 2i, -20 + i), so the five points run from (-50, -20) to (-42,
        ' -16), and their POP values are 10, 20, 30, 40 and 50.
        For i = 0 To 4
            cities.Add(New Feature(gf.CreatePoint(New Coordinate(-50 + i * 2, -20 + i)), New AttributesTable From {{"NAME", "City" & i}, {"POP", (i + 1) * 10}}))
        Next
        ' Square i has its left edge at x = -51 + 4i, so the areas cover x -51..-48, -47..-44 and
        ' -43..-40, each from y -21 to -17. The click tests use the centres (-49.5, -19), (-45.5,
        ' -19) and (-41.5, -19).
        For i = 0 To 2
            Dim x = -51 + i * 4
            ' The ring ends on its first corner, which closes the polygon shell.
            areas.Add(New Feature(gf.CreatePolygon({New Coordinate(x, -21), New Coordinate(x, -17), New Coordinate(x + 3, -17), New Coordinate(x + 3, -21), New Coordinate(x, -21)}),
                New AttributesTable From {{"NAME", "Area" & i}, {"POP", (i + 1) * 100}}))
        Next
        ' Cities are written before areas here, but the theme order on the map is set by Open,
        ' which adds areas first.
        Shapefile.WriteAllFeatures(cities, IO.Path.Combine(dir, "cities.shp"))
        Shapefile.WriteAllFeatures(areas, IO.Path.Combine(dir, "areas.shp"))
        Return dir
    End Function

    ''' <summary>
    ''' Open sets this folder and AddQuery reads it, because the query theme is built on areas.shp
    ''' in the same folder.
    ''' </summary>
    Public ShapeDir As String

    ''' <summary>The main window with map 1 holding areas and cities, added as frmConexoes' Apply adds them.</summary>
    Public Function Open() As frmPrincipal
        ' The program is started before any of the connection globals below are set.
        Dim main = Program.Start()
        ShapeDir = Shapes()
        ' Connection 0 points at the shape folder and is marked active, and contaconexao = 1 makes
        ' it the only connection.
        pconexao(0).Path = ShapeDir : pconexao(0).Name = "shapes" : pconexao(0).Ativa = True
        contaconexao = 1
        ' Areas are added first, so they become theme 0 and cities become theme 1. numeroConexao
        ' and path are the globals that addlayer works from, so both are set again before each
        ' call.
        For Each f In {"areas", "cities"}
            numeroConexao = 0
            path = IO.Path.Combine(ShapeDir, f & ".shp")
            Map.Legenda1.addlayer()
        Next
        ' iniciar2 and ativacao run once, after both layers are in. The pump lets the map draw
        ' before a test reads its extent.
        Map.Legenda1.iniciar2()
        Map.ativacao()
        UI.Pump(200)
        Return main
    End Function

    Public Function Map() As frmMapa
        ' Map 1 of the program is slot 0 of the global array of map windows.
        Return mdlGlobal.frmMapa(0)
    End Function

    ''' <summary>Insert > Query's steps once frmFilter is answered: a query theme of areas, on top.</summary>
    Public Sub AddQuery(ByVal name As String, ByVal where As String)
        ' Like Open, this passes connection 0 through numeroConexao. prepararTema is reached
        ' through Program.CallMember. The where text must be on the current theme before
        ' addVetorial builds the layer. iniciar2 then rebuilds the legend so the new theme shows
        ' in its top row.
        numeroConexao = 0
        Assert.True(Program.CallMember(Map.Legenda1, "prepararTema", IO.Path.Combine(ShapeDir, "areas.shp"), name, "QUERY"))
        mdlGlobal.Arquivo.TemaCorrente.StringQuery = where
        Assert.True(mdlGlobal.Arquivo.addVetorial())
        Map.Legenda1.iniciar2()
    End Sub

    ''' <summary>Selects the legend row of theme t, which makes it the active theme.</summary>
    Public Sub Activate(ByVal t As Integer)
        ' The legend lists themes from last to first, so theme t is row Count - 1 - t. With areas
        ' and cities, theme 0 (areas) is row 1. After AddQuery, row 0 is the query theme, which is
        ' theme 2.
        Dim lv = Map.Legenda1.ListView1
        lv.Items(lv.Items.Count - 1 - t).Selected = True
        UI.Pump()
    End Sub

    Public Function Pt(ByVal x As Integer, ByVal y As Integer) As Drawing.Point
        Return New Drawing.Point(x, y)
    End Function

    ''' <summary>The pixel of the map control where a map point is drawn.</summary>
    Public Function Px(ByVal x As Double, ByVal y As Double) As Drawing.Point
        ' Map x grows from e.Left to the right, but pixel rows grow downward from e.Top, which is
        ' why y is taken as e.Top - y. For example, with extent -52..-40 on a control 600 pixels
        ' wide, x = -46 maps to 6 / 12 * 600 = pixel 300.
        Dim e = Map.Map1.Extent
        Return Pt(CInt((x - e.Left) / e.Width * Map.Map1.Width), CInt((e.Top - y) / e.Height * Map.Map1.Height))
    End Function

    ''' <summary>The map's extent as {left, right, top, bottom}, to 3 decimals.</summary>
    Public Function Ext() As Double()
        ' Rounding to 3 decimals lets two extents that should match be compared as whole arrays
        ' with Assert.Equal.
        Dim e = Map.Map1.Extent
        Return {e.Left, e.Right, e.Top, e.Bottom}.Select(Function(v) Math.Round(v, 3)).ToArray()
    End Function

    Public Sub SetExtent(ByVal l As Double, ByVal r As Double, ByVal t As Double, ByVal b As Double)
        ' Map1.Extent gets a whole new rectangle. The pump lets the redraw finish before the
        ' caller reads the extent back.
        Dim e As New MapObjectsLT2.RectangleClass
        e.Left = l : e.Right = r : e.Top = t : e.Bottom = b
        Map.Map1.Extent = e
        UI.Pump()
    End Sub

    ''' <summary>View > Save Map Extent, naming it in the input box (Nothing: Cancel).</summary>
    Public Sub SaveExtent(ByVal main As frmPrincipal, ByVal name As String)
        ' The input box is modal, so its handler must be registered before the menu click that
        ' opens it. Nothing presses Cancel. Any other name goes into the first text box and is
        ' accepted.
        Dialogs.WhenShown(Of Form)(Sub(f)
                                       If name Is Nothing Then f.CancelButton.PerformClick() : Exit Sub
                                       f.Controls.OfType(Of TextBox)().First().Text = name
                                       f.AcceptButton.PerformClick()
                                   End Sub)
        Program.Click(main.mnSaveExtent)
        UI.Pump(100)
    End Sub
End Module

Public Class ViewJobsTests
    ''' <summary>
    ''' The starting view is saved as Home and the map is moved away. Both the first extent menu
    ''' item and Ctrl+0 must bring back the same rounded extent. With only one extent saved, the
    ''' second menu slot stays hidden.
    ''' </summary>
    <Fact>
    Public Sub SavedExtentIsNamedAndComesBackFromTheMenuAndWithCtrlDigit()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim home = Ext()
                   SaveExtent(main, "Home")
                   Assert.True(main.mnRecoverExtent.Visible)
                   Assert.Equal("Home", main.mnExtent0.Text)
                   Assert.False(main.mnExtent1.Visible)
                   ' This is a one-degree square inside the data, so going back to Home is a real
                   ' change of extent.
                   SetExtent(-50, -49, -18, -19)
                   Program.Click(main.mnExtent0)
                   Assert.Equal(home, Ext())
                   SetExtent(-50, -49, -18, -19)
                   ' A click with no tool gives the map the keyboard.
                   Xdo($"mousemove {Scr(Map.Map1, Pt(200, 100))} click 1 sleep 0.2 key ctrl+0")
                   Assert.Equal(home, Ext())
               End Sub)
    End Sub

    ''' <summary>
    ''' A cancelled name leaves controleEnvolvente at 0 and keeps Recover Extent hidden. Twenty
    ''' names fill slots 0 to 19 with no message. The twenty-first click on Save Extent shows
    ''' msg(25) instead of the input box, and the count stays at 20.
    ''' </summary>
    <Fact>
    Public Sub SavingExtentsStopsAtTwentyAndACancelledNameSavesNothing()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   SaveExtent(main, Nothing)
                   Assert.Equal(0, Map.controleEnvolvente)
                   Assert.False(main.mnRecoverExtent.Visible)
                   For i = 1 To 20
                       SaveExtent(main, "E" & i)
                   Next
                   Assert.Equal(20, Map.controleEnvolvente)
                   Assert.Equal("E20", main.mnExtent19.Text)
                   Assert.Empty(Dialogs.Messages)
                   ' No input-box handler is registered here, because at the limit the click must
                   ' end with the message alone.
                   Program.Click(main.mnSaveExtent)
                   Assert.Equal({Map.msg(25)}, Dialogs.Messages.ToArray())
                   Assert.Equal(20, Map.controleEnvolvente)
               End Sub)
    End Sub

    ''' <summary>
    ''' Three one-degree views are saved as V0, V1 and V2. The manager lists them in order and shows
    ''' the left and right edges of the selected view with two decimals. Visualizar moves the map to
    ''' that view and Remove deletes it. Removing V1 moves V2 into slot 1 and hides slot 2.
    ''' </summary>
    <Fact>
    Public Sub ExtentsManagerShowsViewsAndRemoves()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim saved As New List(Of Double())
                   For i = 0 To 2
                       SetExtent(-51 + i, -50 + i, -17, -18)
                       saved.Add(Ext())
                       SaveExtent(main, "V" & i)
                   Next
                   Dim shown As String() = Nothing, coords As String() = Nothing, after As String() = Nothing
                   Dim viewed As Double() = Nothing
                   ' All work on the modal manager is done inside its handler. The results go into
                   ' locals, and Button1 closes the form so the click on mnbExtents can return.
                   Dialogs.WhenShown(Of frmExtents)(Sub(f)
                                                        shown = f.listExtents.Items.Cast(Of String).ToArray()
                                                        f.listExtents.SelectedIndex = 1
                                                        coords = {f.txtLeft.Text, f.txtRight.Text}
                                                        f.btVisualizare.PerformClick()
                                                        viewed = Ext()
                                                        f.btRemove.PerformClick()
                                                        after = f.listExtents.Items.Cast(Of String).ToArray()
                                                        f.Button1.PerformClick()
                                                    End Sub)
                   Program.Click(main.mnbExtents)
                   Assert.Equal({"V0", "V1", "V2"}, shown)
                   ' V1 was set to -50..-49, so both boxes must show these edges formatted with
                   ' two decimals.
                   Assert.Equal({saved(1)(0).ToString("0.00"), saved(1)(1).ToString("0.00")}, coords)
                   Assert.Equal(saved(1), viewed)
                   Assert.Equal({"V0", "V2"}, after)
                   Assert.Equal(2, Map.controleEnvolvente)
                   Assert.Equal("V2", main.mnExtent1.Text)
                   Assert.False(main.mnExtent2.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Two zoom-in clicks make views e1 and e2 after the start view e0. Two undos walk back to e0
    ''' and disable Undo. Two redos reach e2 again and disable Redo.
    ''' </summary>
    <Fact>
    Public Sub UndoAndRedoWalkTheViewHistory()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim e0 = Ext()
                   Program.Click(main.mnbZoomIn)
                   XMouse.ClickAt(Map.Map1, Pt(200, 150))
                   Dim e1 = Ext()
                   XMouse.ClickAt(Map.Map1, Pt(300, 100))
                   Dim e2 = Ext()
                   Program.Click(main.mnbUndoView)
                   Assert.Equal(e1, Ext())
                   Program.Click(main.mnbUndoView)
                   Assert.Equal(e0, Ext())
                   Assert.False(main.mnbUndoView.Enabled)
                   Program.Click(main.mnbRedoView)
                   Program.Click(main.mnbRedoView)
                   Assert.Equal(e2, Ext())
                   Assert.False(main.mnbRedoView.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Thirteen views are recorded: the starting view and one after each of twelve 20-pixel pan
    ''' drags. The first nine undos step back one view each, from views(11) to views(3). The next
    ''' three undos leave the map at views(3), so undo reaches ten views, views(3) to views(12), and
    ''' no further.
    ''' </summary>
    <Fact>
    Public Sub UndoGoesBackTenViewsAtMost()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Program.Click(main.mnbMoveMap)
                   Dim views As New List(Of Double())
                   For i = 0 To 12
                       views.Add(Ext())
                       ' The last pass records a view without dragging, so views(12) is the
                       ' current view when the undo clicks begin.
                       If i < 12 Then XMouse.Drag(Map.Map1, Pt(100, 100), Pt(120, 100))
                   Next
                   For i = 1 To 12
                       Program.Click(main.mnbUndoView)
                       If i <= 9 Then Assert.Equal(views(12 - i), Ext())
                   Next
                   Assert.Equal(views(3), Ext())
               End Sub)
    End Sub

    ''' <summary>
    ''' With areas active, a click at the centre of Area1 opens frmInfo. It lists only the NAME and
    ''' POP fields, and its title ends with the theme name. After the answer the tool reads POINT,
    ''' and it is back to INFO after three seconds of pumping.
    ''' </summary>
    <Fact>
    Public Sub InformationShowsTheFieldsOfTheClickedFeatureOfTheActiveTheme()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   ViewKit.Activate(0)
                   Program.Click(main.mnbInfo)
                   Dim rows As String() = Nothing, title = ""
                   Dialogs.WhenShown(Of frmInfo)(Sub(f)
                                                     rows = f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text & "=" & r.SubItems(1).Text).ToArray()
                                                     title = f.Text
                                                     f.bt.PerformClick()
                                                 End Sub)
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-45.5, -19))
                   Assert.Equal({"NAME=Area1", "POP=200"}, rows)
                   Assert.EndsWith("(areas)", title)
                   ' The tool rests a moment before it answers clicks again.
                   Assert.Equal("POINT", Map.strMapaAcao)
                   UI.Pump(3000)
                   Assert.Equal("INFO", Map.strMapaAcao)
               End Sub)
    End Sub

    ''' <summary>
    ''' With no active theme, an Info click only shows msg(8). The query theme big holds the areas
    ''' with POP 200 and 300, which are Area1 and Area2. A click on Area0 at (-49.5, -19) opens
    ''' nothing. A click on Area2 at (-41.5, -19) opens one window, titled with (big) and showing
    ''' Area2 as its first value.
    ''' </summary>
    <Fact>
    Public Sub InformationOnAQueryThemeAnswersOnlyForItsFeaturesAndNeedsAnActiveTheme()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Program.Click(main.mnbInfo)
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-45.5, -19))
                   Assert.Equal({Map.msg(8)}, Dialogs.Messages.ToArray())
                   AddQuery("big", "POP >= 200 ")
                   ' Theme 2 is the query theme, added after areas and cities, so Activate picks
                   ' legend row 0.
                   ViewKit.Activate(2)
                   Dim titles As New List(Of String)
                   Dialogs.WhenShown(Of frmInfo)(Sub(f)
                                                     titles.Add(f.Text & ":" & f.ListView1.Items(0).SubItems(1).Text)
                                                     f.bt.PerformClick()
                                                 End Sub)
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-49.5, -19))
                   Assert.Empty(titles)
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-41.5, -19))
                   Assert.Equal(1, titles.Count)
                   Assert.EndsWith("(big):Area2", titles(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Escape while Zoom In is on switches to the pointer, checks Pointer and clears Zoom In. After
    ''' that, a click and a drag must leave the extent unchanged. Choosing Pointer while Zoom Out is
    ''' on also gives POINTER.
    ''' </summary>
    <Fact>
    Public Sub PointerToolAndEscapeLeaveTheMapAlone()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Program.Click(main.mnbZoomIn)
                   ' Escape on the map, as the message loop hands a key to the focused control first
                   ' (the harness pumps with DoEvents, which skips that step).
                   Dim ocx = CType(Program.CallMember(Map.Map1, "GetOcx"), Control)
                   ocx.Focus()
                   ' &H100 is the Windows WM_KEYDOWN message, with the virtual key code in wParam.
                   ocx.PreProcessMessage(Message.Create(ocx.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
                   Assert.Equal("POINTER", Map.strMapaAcao)
                   Assert.True(main.mnbPointer.Checked)
                   Assert.False(main.mnbZoomIn.Checked)
                   Dim before = Ext()
                   XMouse.ClickAt(Map.Map1, Pt(200, 100))
                   XMouse.Drag(Map.Map1, Pt(100, 100), Pt(300, 200))
                   Assert.Equal(before, Ext())
                   Program.Click(main.mnbZoomOut)
                   Program.Click(main.mnbPointer)
                   Assert.Equal("POINTER", Map.strMapaAcao)
               End Sub)
    End Sub

    ''' <summary>
    ''' The extent starts at -52..-40 by -20..-15. A zoom-in drag from pixel (100, 100) to (300,
    ''' 200) is checked against the map points under those pixels, read before the drag. A zoom-in
    ''' click at (250, 150) then halves the width and centres on the point that was under that
    ''' pixel.
    ''' </summary>
    <Fact>
    Public Sub ZoomInByRectangleAndByClick()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   SetExtent(-52, -40, -15, -20)
                   Program.Click(main.mnbZoomIn)
                   Dim want = {Map.Map1.ToMapPoint(100, 100), Map.Map1.ToMapPoint(300, 200)}
                   XMouse.Drag(Map.Map1, Pt(100, 100), Pt(300, 200))
                   Dim e = Map.Map1.Extent
                   ' The dragged rectangle is shown whole, centred.
                   Assert.Equal((want(0).X + want(1).X) / 2, (e.Left + e.Right) / 2, 6)
                   Assert.Equal((want(0).Y + want(1).Y) / 2, (e.Top + e.Bottom) / 2, 6)
                   ' The tolerance allows for rounding error. The new view may be larger than the
                   ' dragged rectangle in one direction, but not smaller in either.
                   Assert.True(e.Width >= want(1).X - want(0).X - 0.000001 And e.Height >= want(0).Y - want(1).Y - 0.000001)
                   Dim w = e.Width, c = Map.Map1.ToMapPoint(250, 150)
                   XMouse.ClickAt(Map.Map1, Pt(250, 150))
                   e = Map.Map1.Extent
                   Assert.Equal(w / 2, e.Width, 6)
                   Assert.Equal(c.X, (e.Left + e.Right) / 2, 6)
                   Assert.Equal(c.Y, (e.Top + e.Bottom) / 2, 6)
               End Sub)
    End Sub

    ''' <summary>
    ''' A zoom-out click doubles the width around the clicked point. A zoom-out drag then widens the
    ''' view to twice its width plus the dragged span, centred on the rectangle's middle. For
    ''' example, w = 24 with a span of 8 map units gives 2 * 24 + 8 = 56.
    ''' </summary>
    <Fact>
    Public Sub ZoomOutByClickAndByRectangleKeepsThePointInTheMiddle()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   SetExtent(-52, -40, -15, -20)
                   Program.Click(main.mnbZoomOut)
                   Dim w = Map.Map1.Extent.Width, c = Map.Map1.ToMapPoint(250, 150)
                   XMouse.ClickAt(Map.Map1, Pt(250, 150))
                   Dim e = Map.Map1.Extent
                   Assert.Equal(2 * w, e.Width, 6)
                   Assert.Equal(c.X, (e.Left + e.Right) / 2, 6)
                   Assert.Equal(c.Y, (e.Top + e.Bottom) / 2, 6)
                   w = e.Width
                   Dim a = Map.Map1.ToMapPoint(100, 150), b = Map.Map1.ToMapPoint(500, 170)
                   XMouse.Drag(Map.Map1, Pt(100, 150), Pt(500, 170))
                   e = Map.Map1.Extent
                   Assert.Equal(2 * w + b.X - a.X, e.Width, 6)
                   Assert.Equal((a.X + b.X) / 2, (e.Left + e.Right) / 2, 6)
                   Assert.Equal((a.Y + b.Y) / 2, (e.Top + e.Bottom) / 2, 6)
               End Sub)
    End Sub

    ''' <summary>
    ''' A pan drag from (100, 100) to (300, 250) must leave the grabbed map point under (300, 250)
    ''' and keep the width. It must also set salvarsimnao, which marks the workspace as changed.
    ''' </summary>
    <Fact>
    Public Sub PanFollowsTheDrag()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Program.Click(main.mnbMoveMap)
                   Dim grabbed = Map.Map1.ToMapPoint(100, 100)
                   Dim w = Map.Map1.Extent.Width
                   XMouse.Drag(Map.Map1, Pt(100, 100), Pt(300, 250))
                   Dim now = Map.Map1.ToMapPoint(300, 250)
                   Assert.Equal(grabbed.X, now.X, 6)
                   Assert.Equal(grabbed.Y, now.Y, 6)
                   Assert.Equal(w, Map.Map1.Extent.Width, 6)
                   Assert.True(mdlGlobal.Arquivo.salvarsimnao)
               End Sub)
    End Sub

    ''' <summary>
    ''' The query theme holds only Area1 and Area2, which lie inside the areas, so it does not
    ''' change the union that Full Extent fits.
    ''' </summary>
    <Fact>
    Public Sub FullExtentShowsEveryVisibleLayer()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   AddQuery("big", "POP >= 200 ")
                   SetExtent(-50, -49, -18, -19)
                   Program.Click(main.mnbFull)
                   ' Areas span -51..-40 x -21..-17, cities -50..-42 x -20..-16: the union fits by its height.
                   Dim e = Map.Map1.Extent
                   Assert.Equal({-45.5, -18.5, 5.0}, {(e.Left + e.Right) / 2, (e.Top + e.Bottom) / 2, e.Height}.Select(Function(v) Math.Round(v, 6)).ToArray())
                   ' Hiding cities, the middle row, leaves the areas, fitted by their width.
                   Map.Legenda1.ListView1.Items(1).Checked = False
                   ' The pump lets the legend apply the hidden check before Full Extent reads the
                   ' visible layers.
                   UI.Pump(100)
                   Program.Click(main.mnbFull)
                   e = Map.Map1.Extent
                   Assert.Equal({-45.5, -19.0, 11.0}, {(e.Left + e.Right) / 2, (e.Top + e.Bottom) / 2, e.Width}.Select(Function(v) Math.Round(v, 6)).ToArray())
               End Sub)
    End Sub

    ''' <summary>
    ''' With no active theme, Zoom by Click shows msg(7) and leaves the view unchanged. With areas
    ''' active, a click at (-45.5, -19) inside Area1 centres on that point with height 4, the
    ''' square's span from -21 to -17.
    ''' </summary>
    <Fact>
    Public Sub ZoomByClickGoesToTheClickedFeatureOfTheActiveTheme()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Program.Click(main.mnbZoombyclick)
                   Dim before = Ext()
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-45.5, -19))
                   Assert.Equal({Map.msg(7)}, Dialogs.Messages.ToArray())
                   Assert.Equal(before, Ext())
                   ViewKit.Activate(0)
                   XMouse.ClickAt(Map.Map1, ViewKit.Px(-45.5, -19))
                   Dim e = Map.Map1.Extent
                   Assert.Equal(-45.5, (e.Left + e.Right) / 2, 6)
                   Assert.Equal(-19.0, (e.Top + e.Bottom) / 2, 6)
                   Assert.Equal(4.0, Math.Round(e.Height, 6))
               End Sub)
    End Sub

    ''' <summary>
    ''' Dragging the legend label by (200, 100) moves the legend and its label together by the same
    ''' amount. A drag far past the corner leaves the legend at map width minus legend width and map
    ''' height minus legend height, so it stays inside the map. The Legend button hides and then
    ''' shows the legend, its label and its own check, and both themes remain.
    ''' </summary>
    <Fact>
    Public Sub LegendIsDraggedWithinTheMapAndHidesAndShows()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim lg = Map.Legenda1
                   Dim start = lg.Location
                   XMouse.Drag(Map.LabelLegenda, Pt(50, 10), Pt(250, 110))
                   Assert.Equal(Pt(start.X + 200, start.Y + 100), lg.Location)
                   Assert.Equal(lg.Location, Map.LabelLegenda.Location)
                   Assert.True(lg.Visible And Not Map.Legenda2.Visible)
                   XMouse.Drag(Map.LabelLegenda, Pt(50, 10), Pt(1000, 700))
                   Assert.Equal(Pt(Map.Map1.Width - lg.Width, Map.Map1.Height - lg.Height), lg.Location)
                   Program.Click(main.mnbLegend)
                   Assert.False(lg.Visible Or Map.LabelLegenda.Visible Or main.mnbLegend.Checked)
                   Program.Click(main.mnbLegend)
                   Assert.True(lg.Visible And Map.LabelLegenda.Visible And main.mnbLegend.Checked)
                   Assert.Equal(2, lg.ListView1.Items.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' A scale-bar drag by (-100, -100) moves the bar by that amount. A drag far down and right
    ''' stops 5 pixels inside the right and bottom edges. A drag far up and left stops at (0, 0).
    ''' PanelMove stays hidden during the drags.
    ''' </summary>
    <Fact>
    Public Sub ScaleBarShowsHidesAndIsDraggedWithinTheMap()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim sb = Map.PanelEscala
                   Program.Click(main.mnbScale)
                   Assert.True(sb.Visible And main.mnbScale.Checked)
                   Dim start = sb.Location
                   XMouse.Drag(sb, Pt(200, 5), Pt(100, -95))
                   Assert.Equal(Pt(start.X - 100, start.Y - 100), sb.Location)
                   Assert.True(sb.Visible And Not Map.PanelMove.Visible)
                   XMouse.Drag(sb, Pt(200, 5), Pt(900, 900))
                   Assert.Equal(Pt(Map.Map1.Width - sb.Width - 5, Map.Map1.Height - sb.Height - 5), sb.Location)
                   XMouse.Drag(sb, Pt(200, 5), Pt(-560, -330))
                   Assert.Equal(Pt(0, 0), sb.Location)
                   Program.Click(main.mnbScale)
                   Assert.False(sb.Visible Or main.mnbScale.Checked)
               End Sub)
    End Sub

    ''' <summary>
    ''' drawning grows by 2 for each refresh of this two-layer map, whether the refresh comes from
    ''' F5 over the map or from the Map Refresh button.
    ''' </summary>
    <Fact>
    Public Sub MapRefreshDrawsEveryLayerAgain()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Dim drawn = Map.drawning
                   Xdo($"mousemove {Scr(Map.Map1, Pt(200, 100))} key F5")
                   Assert.Equal(drawn + 2, Map.drawning)
                   Program.Click(main.mnbMapRefresh)
                   Assert.Equal(drawn + 4, Map.drawning)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each of the ten menu items toggles its toolbar, and its check mark must follow the toolbar's
    ''' IsOpen. The status bar item hides and shows the bar. Any of these changes marks the
    ''' workspace as changed.
    ''' </summary>
    <Fact>
    Public Sub ToolbarsAndStatusBarShowAndHideAndTheLayoutGoesWithTheWorkspace()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim pairs = {(main.mnbStandartT, main.toolbarstandart), (main.mnbConnectionT, main.ToolBarConnection),
                       (main.mnbInsertT, main.toolbarconection), (main.mnbViewT, main.toolbarview), (main.mnbPrintT, main.toolbarsprint),
                       (main.mnbWindowT, main.ToolBarWindow), (main.mnbAnnotationT, main.toolbarsInsert),
                       (main.mnbActiveThemeT, main.ToolBarActive), (main.mnbHeplT, main.toolbarHelp), (main.mnbColorT, main.toolbarPalleteColor)}
                   For Each p In pairs
                       Dim was = p.Item2.IsOpen
                       Program.Click(p.Item1)
                       Assert.Equal(Not was, p.Item2.IsOpen)
                       Assert.Equal(p.Item2.IsOpen, p.Item1.Checked)
                   Next
                   Program.Click(main.mnbStatusBarT)
                   Assert.False(main.StatusBar1.Visible Or main.mnbStatusBarT.Checked)
                   Program.Click(main.mnbStatusBarT)
                   Assert.True(main.StatusBar1.Visible)
                   Assert.True(mdlGlobal.Arquivo.salvarsimnao)
                   ' Saved again to the workspace of a first Save As.
                   Dim folder = TestData.NewFolder("ws")
                   ' Setting a path, a name and status = 1 makes the workspace look as if a Save
                   ' As was done once. Save Workspace then writes to folder/ws and clears the
                   ' flag, and a new Arquivo read from there gives back the toolbar layout.
                   mdlGlobal.Arquivo.path = folder : mdlGlobal.Arquivo.nomeArquivo = "ws" : mdlGlobal.Arquivo.status = 1
                   Program.Click(main.mnbSaveWorkspace)
                   Assert.False(mdlGlobal.Arquivo.salvarsimnao)
                   Dim back As New Arquivo(main, folder, "ws")
                   ' These two toolbars are stored as False after a single toggle, so they started
                   ' open.
                   Assert.Contains("toolbarview=False", back.layoutToolbar)
                   Assert.Contains("toolbarstandart=False", back.layoutToolbar)
               End Sub)
    End Sub

    ''' <summary>
    ''' The map panel shows msg(5) plus the window title, and the theme panel shows msg(21) plus the
    ''' active theme. After a mouse move, the coordinates show as LAT and LON with three decimals
    ''' and group separators, and the scale shows as msg(6) plus the scale. An extent millions of
    ''' units from the data shows msg(24) instead.
    ''' </summary>
    <Fact>
    Public Sub StatusBarShowsCoordinatesScaleMapAndTheme()
        UI.Run(Sub()
                   Dim main = ViewKit.Open()
                   Assert.Equal(Map.msg(5) & Map.Text, main.sbpMapa.Text)
                   ViewKit.Activate(0)
                   Assert.Equal(Map.msg(21) & "areas", main.sbpTema.Text)
                   SetExtent(-52, -40, -15, -20)
                   ' Two moves one pixel apart make sure a mouse-move event reaches the map at the
                   ' known pixel (401, 200).
                   Xdo($"mousemove {Scr(Map.Map1, Pt(400, 200))} sleep 0.1 mousemove {Scr(Map.Map1, Pt(401, 200))}")
                   Dim p = Map.Map1.ToMapPoint(401, 200)
                   Assert.Equal("LAT: " & p.Y.ToString("#,##0.000") & "  LON: " & p.X.ToString("#,##0.000"), main.StatusBarPanel4.Text)
                   Assert.Equal(Map.msg(6) & Map.Escala.RFScale.ToString("###,###,###,###,###"), main.StatusBarPanel2.Text)
                   Assert.True(Map.Escala.RFScale > 1000)
                   SetExtent(7500000, 7600000, 200000, 100000)
                   Xdo($"mousemove {Scr(Map.Map1, Pt(400, 210))}")
                   Assert.Equal(Map.msg(24), main.StatusBarPanel4.Text)
               End Sub)
    End Sub
End Class
