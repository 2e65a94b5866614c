Imports MapObjectsLT2

''' <summary>Connections and the Insert menu: new connection, connection manager, shapefile, image,
''' label, query and thematic layers, remove theme.</summary>
Public Class InsertJobsTests
    Implements IDisposable

    ''' <summary>Hides this test's windows, then puts the pointer back in the middle of the screen.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every form in Application.OpenForms is hidden rather than closed, so the next test
        ' starts with no visible window from this one. ToList copies the collection first, so the
        ' loop does not walk the live collection while forms change state.
        UI.Run(Sub()
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                f.Hide()
            Next
            UI.Pump(100)
        End Sub)
        ' The pointer goes back to 640,512, the same point StartTests aims at. A later test that
        ' sends keys then finds it where it expects. WaitForExit makes sure the move has finished
        ' before the next test begins.
        Diagnostics.Process.Start("xdotool", "mousemove 640 512").WaitForExit()
    End Sub

    <Fact>
    Public Sub NewConnectionOkAddsItAndApplyKeepsTheDialogOpenWithTheNextName()
        UI.Run(Sub()
            Dim main = Program.Start()
            Dim dir1 = TestData.Shapes(), dir2 = TestData.Shapes()
            Dim nextName As String = Nothing
            ' Apply adds the first connection and leaves the dialog up with the name box refilled,
            ' and that name is read into nextName. OK then adds the second folder and closes the
            ' dialog.
            Dialogs.WhenShown(Of frmConexao)(Sub(f)
                f.TextBoxFolder.Text = dir1
                f.ButtonApply.PerformClick()
                nextName = f.TextBoxName.Text
                f.TextBoxFolder.Text = dir2
                f.Button1.PerformClick()
            End Sub)
            ' The handler is registered before this click, so it acts on the dialog that the menu
            ' opens.
            Program.Click(main.mnbNewConection)
            Assert.Equal("Connection 2", nextName)
            Assert.Equal(2, contaconexao)
            ' Default names count up from 1. The Apply press gives Connection 1 and the OK press
            ' gives Connection 2, each paired with the folder typed just before it.
            Assert.Equal({"Connection 1", dir1, "Connection 2", dir2}, {pconexao(0).Name, pconexao(0).Path, pconexao(1).Name, pconexao(1).Path})
            ' The OK press must have closed the dialog, so no visible frmConexao may remain.
            Assert.False(Application.OpenForms.OfType(Of frmConexao).Any(Function(f) f.Visible))
        End Sub)
    End Sub

    <Fact>
    Public Sub NewConnectionRefusesBadNamesFoldersAndDuplicates()
        UI.Run(Sub()
            Dim main = Program.Start()
            Dim dir = TestData.Shapes()
            InsertData.Connect(main, dir)
            Dim empty = TestData.NewFolder("noshp")
            IO.File.WriteAllText(IO.Path.Combine(empty, "readme.txt"), "no shapefile here")
            ' Each pair is name then folder, tried in this order: an empty name, a name with a
            ' leading space, 51 characters, a folder path that does not exist, a folder holding
            ' only a text file, the folder already connected, and a new folder under the existing
            ' name Connection 1.
            Dim tries = {({"", dir}), ({" Roads", dir}), ({New String("x"c, 51), dir}), ({"Other", empty & "/missing"}), ({"Other", empty}), ({"Other", dir}), ({"Connection 1", TestData.Shapes()})}
            Dialogs.WhenShown(Of frmConexao)(Sub(f)
                For Each t In tries
                    f.TextBoxName.Text = t(0)
                    f.TextBoxFolder.Text = t(1)
                    ' Every OK press is expected to be refused with a message, so the dialog stays
                    ' open for the next pair. Button2 closes it at the end without adding
                    ' anything.
                    f.Button1.PerformClick()
                    UI.Pump(100)
                Next
                f.Button2.PerformClick()
            End Sub)
            Program.Click(main.mnbNewConection)
            ' There is one message per try, in the same order as tries, so the list also proves
            ' that no try was accepted without a message.
            Assert.Equal({"Type a valid Connection name", "Type a valid Connection name", "The connection name length is too large",
            "The selected folder does not exists", "There is no Shapefile in the selected folder",
            "There is already a Connection with this folder", "There is already a Connection named Connection 1"}, Dialogs.Messages)
            ' Only the connection made by InsertData.Connect survives all seven tries.
            Assert.Equal(1, contaconexao)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionManagerListsAddsEditsRenamesAndRemoves()
        UI.Run(Sub()
            Dim main = Program.Start()
            Dim dir1 = TestData.Shapes(), dir2 = TestData.Shapes(), dir3 = TestData.Shapes()
            InsertData.Connect(main, dir1)
            Dim rows As New List(Of String), removeAfterNew As Boolean = True
            ' Turns the list view into name=folder rows joined by a bar, taking the folder from
            ' the first subitem, so each snapshot in rows compares as one string.
            Dim list = Function(g As frmGerConexoes) String.Join("|", g.ListViewConection.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & "=" & x.SubItems(1).Text))
            Dialogs.WhenShown(Of frmGerConexoes)(Sub(g)
                rows.Add(list(g))
                ' This inner handler is set up before btNew is clicked. Only a folder is typed, so
                ' the new connection takes the default name Connection 2.
                Dialogs.WhenShown(Of frmConexao)(Sub(f)
                    f.TextBoxFolder.Text = dir2
                    f.Button1.PerformClick()
                End Sub)
                g.btNew.PerformClick()
                rows.Add(list(g))
                ' Read right after the new row appears; the test expects Remove to be disabled at
                ' this point.
                removeAfterNew = g.ButtonRemove.Enabled
                g.ListViewConection.Items(1).Selected = True
                ' With row 1 selected, ButtonRename opens frmConexao on Connection 2. Apply
                ' changes both its name and folder, the list is snapshotted while the dialog is
                ' still open, and Button2 then closes it.
                Dialogs.WhenShown(Of frmConexao)(Sub(f)
                    f.TextBoxName.Text = "Rivers"
                    f.TextBoxFolder.Text = dir3
                    f.ButtonApply.PerformClick()
                    rows.Add(list(g))
                    f.Button2.PerformClick()
                End Sub)
                g.ButtonRename.PerformClick()
                ' The label-edit handler is called directly for item 0 with the text Roads. Only
                ' the name changes; the folder stays dir1, as the fourth snapshot shows.
                Program.CallMember(g, "ListViewConection_AfterLabelEdit", g.ListViewConection, New LabelEditEventArgs(0, "Roads"))
                rows.Add(list(g))
                g.ListViewConection.Items(0).Selected = True
                ' Removing row 0 leaves only Rivers, so the connection count is back to 1.
                g.ButtonRemove.PerformClick()
                rows.Add(list(g))
                g.ButtonClose.PerformClick()
            End Sub)
            Program.Click(main.mnbManangerConection)
            ' The five snapshots are: at start, after New, after the edit through Apply, after the
            ' label rename, and after Remove.
            Assert.Equal({"Connection 1=" & dir1, "Connection 1=" & dir1 & "|Connection 2=" & dir2, "Connection 1=" & dir1 & "|Rivers=" & dir3,
            "Roads=" & dir1 & "|Rivers=" & dir3, "Rivers=" & dir3}, rows)
            Assert.False(removeAfterNew)
            Assert.Equal(1, contaconexao)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionManagerRefusesToEditOrRemoveAConnectionInUse()
        UI.Run(Sub()
            Dim main = Program.Start()
            Dim dir = TestData.Shapes()
            InsertData.Connect(main, dir)
            ' Adding roads puts this connection in use, and both the edit and the remove below are
            ' expected to be refused because of that.
            InsertData.AddLayers(main, "roads")
            Dialogs.WhenShown(Of frmGerConexoes)(Sub(g)
                g.ListViewConection.Items(0).Selected = True
                g.ButtonRename.PerformClick()
                ' Each press is expected to give its own message. The connection keeps its count
                ' and its folder.
                g.ButtonRemove.PerformClick()
                UI.Pump(100)
                g.ButtonClose.PerformClick()
            End Sub)
            Program.Click(main.mnbManangerConection)
            Assert.Equal({"You cannot edit a connection that is being used", "You cannot remove a connection that is being used"}, Dialogs.Messages)
            Assert.Equal(1, contaconexao)
            Assert.Equal(dir, pconexao(0).Path)
            ' Closing the manager while a data window is the active window leaves that window open.
            mdlGlobal.frmMapa(0).Legenda1.ListView1.Items(0).Selected = True
            Dim dados = WindowJobs.OpenData(main)
            Dialogs.WhenShown(Of frmGerConexoes)(Sub(g) g.ButtonClose.PerformClick())
            Program.Click(main.mnbManangerConection)
            Assert.Same(dados, main.ActiveMdiChild)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddShapefileLayersPutsEachOnTopOfMapAndLegendAndSelectingOneMakesItActive()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            InsertData.AddLayers(main, "areas", "cities")
            Dim m = mdlGlobal.frmMapa(0)
            Dialogs.WhenShown(Of frmConexoes)(Sub(f)
                f.ListBoxFile.ClearSelected()
                ' Only roads is selected, and the list's double-click handler is called directly,
                ' as a second way to add a layer besides OK.
                f.ListBoxFile.SelectedIndex = f.ListBoxFile.Items.IndexOf("roads")
                Program.CallMember(f, "ListBoxFile_DoubleClick", f.ListBoxFile, EventArgs.Empty)
            End Sub)
            Program.Click(main.mnbAddLayer)
            ' The newest layer comes first in the legend. The two layers added together come in
            ' the dialog's list order, which the test does not fix, so they are sorted before
            ' comparing.
            Assert.Equal({"roads", "areas", "cities"}, InsertData.Legend().Take(1).Concat(InsertData.Legend().Skip(1).OrderBy(Function(x) x)))
            Assert.Equal(3, m.Map1.Layers.Count)
            ' Layer 0 of the map is the newest one, roads.
            Assert.Equal("roads", CType(m.Map1.Layers.Item(0), MapLayer).Name)
            ' No theme is active until a legend row is selected.
            Assert.Equal(-1, m.TemaAtivo)
            ' Selecting legend row 1 sets TemaAtivo to the ptema index whose NomeLegenda matches
            ' that row, and sets IndiceLegendaAtivo to 1.
            m.Legenda1.ListView1.Items(1).Selected = True
            Assert.Equal(InsertData.Legend()(1), m.ptema(m.TemaAtivo).NomeLegenda)
            Assert.Equal(1, m.IndiceLegendaAtivo)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddShapefileMarksFilesThatCannotBeOpenedAndRefusesToAddThem()
        UI.Run(Sub()
            Dim main = Program.Start()
            Dim dir = TestData.Shapes()
            ' Plain text under a .shp name cannot be opened as a shapefile, and the dialog lists
            ' it with the suffix (Disable).
            IO.File.WriteAllText(IO.Path.Combine(dir, "broken.shp"), "not a shapefile")
            InsertData.Connect(main, dir)
            Dim shown As String() = Nothing
            Dialogs.WhenShown(Of frmConexoes)(Sub(f)
                ' The list is sorted before the assertion because the test does not fix its order.
                shown = f.ListBoxFile.Items.Cast(Of String).OrderBy(Function(x) x).ToArray()
                f.ListBoxFile.SelectedIndex = f.ListBoxFile.Items.IndexOf("broken (Disable)")
                ' Choosing the marked entry and pressing OK must give exactly one message and add
                ' no layer.
                f.ButtonOK.PerformClick()
            End Sub)
            Program.Click(main.mnbAddLayer)
            UI.Pump(100)
            Assert.Equal({"areas", "broken (Disable)", "cities", "roads"}, shown)
            Assert.Single(Dialogs.Messages)
            Assert.StartsWith("The layer could not be added: ", Dialogs.Messages(0))
            Assert.Equal(0, mdlGlobal.frmMapa(0).Map1.Layers.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddImageTakesItsExtentFromTheWorldFile()
        UI.Run(Sub()
            Dim main = Program.Start()
            ' The file dialog answer is set to the PNG path before the menu asks for a file.
            Dialogs.AnswerFile(TestData.Image())
            Program.Click(main.mnbAddImage)
            UI.Pump(100)
            Dim m = mdlGlobal.frmMapa(0)
            Assert.Equal({"photo"}, InsertData.Legend())
            Assert.Equal("IMAGEM", m.ptema(0).Tipoprivilia)
            Dim r = m.ptema(0).pImagem.Extent
            ' Worked from the world file: pixel size 1 by -1 and a top-left pixel centre of (10.5,
            ' 14.5) put the outer edges at left 10 and top 15. The 20 pixels across give right 30,
            ' and the 10 pixels down give bottom 5.
            Assert.Equal({10.0, 5.0, 30.0, 15.0}, {r.Left, r.Bottom, r.Right, r.Top})
        End Sub)
    End Sub

    <Fact>
    Public Sub AddLabelLayerDrawsAFieldAsText()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            Dialogs.WhenShown(Of frmLabel)(Sub(f)
                f.ComboBoxLayers.SelectedIndex = f.ComboBoxLayers.Items.IndexOf("cities")
                f.ListBoxFields.SelectedItem = "NAME"
                f.ButtonOK.PerformClick()
            End Sub)
            Program.Click(main.mnbAddLabel)
            Dim m = mdlGlobal.frmMapa(0)
            Assert.Equal({"Label cities"}, InsertData.Legend())
            Assert.Equal("TEXTO", m.ptema(0).Tipoprivilia)
            ' The renderer is cast to LabelRenderer, so any other renderer type fails the cast
            ' before the field is compared.
            Assert.Equal("NAME", CType(m.ptema(0).pTema.Renderer, LabelRenderer).Field)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddQueryBuildsTheExpressionWithItsButtonsAndAddsTheMatchingFeatures()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            Dim values As String() = Nothing
            Dialogs.WhenShown(Of frmFilter)(Sub(f)
                f.ComboBoxLayers.SelectedIndex = f.ComboBoxLayers.Items.IndexOf("cities")
                f.ListBoxFields.SelectedItem = "POP"
                ' ButtonValues fills the value list with the POP values of cities, 10 through 50
                ' as TestData writes them.
                f.ButtonValues.PerformClick()
                values = f.ListBoxValues.Items.Cast(Of String).ToArray()
                ' These presses, together with the value chosen between them, build the text POP >
                ' 20 with a trailing space, and OK turns that text into a query theme.
                f.Button9.PerformClick()
                f.ButtonMenor.PerformClick()
                f.ListBoxValues.SelectedItem = "20"
                f.Button10.PerformClick()
                f.ButtonOK.PerformClick()
            End Sub)
            Program.Click(main.mnbAddQuery)
            Dim m = mdlGlobal.frmMapa(0)
            Assert.Equal({"10", "20", "30", "40", "50"}, values)
            Assert.Equal({"Query cities POP"}, InsertData.Legend())
            Assert.Equal("QUERY", m.ptema(0).Tipoprivilia)
            Assert.Equal("POP > 20 ", m.ptema(0).StringQuery)
            ' POP > 20 keeps 30, 40 and 50, which is three of the five cities.
            Assert.Equal(3, m.ptema(0).RecordsQuery.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub QueryShowsDistinctQuotedTextValuesAndRefusesEmptyNoHitAndTooManyHits()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            Dim big = TestData.NewFolder("big")
            ' This writes 32768 points with N from 0 to 32767, on a grid 200 points wide. N > -1
            ' matches all of them, one more than the 32767 that the query accepts.
            NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(Enumerable.Range(0, 32768).Select(Function(i) New NetTopologySuite.Features.Feature(New NetTopologySuite.Geometries.Point(i Mod 200, i \ 200), New NetTopologySuite.Features.AttributesTable From {{"N", i}})), IO.Path.Combine(big, "many.shp"))
            ' This folder becomes the second connection, index 1 in ComboBoxConection.
            InsertData.Connect(main, big)
            Dim values As String() = Nothing, sql As String = Nothing
            Dialogs.WhenShown(Of frmFilter)(Sub(f)
                f.ComboBoxLayers.SelectedIndex = f.ComboBoxLayers.Items.IndexOf("cities")
                f.ListBoxFields.SelectedItem = "KIND"
                f.ButtonValues.PerformClick()
                ' cities holds KIND A, B, A, B, A, and the list shows each value only once.
                values = f.ListBoxValues.Items.Cast(Of String).ToArray()
                ' OK with an empty expression gives the first message.
                f.ButtonOK.PerformClick()
                UI.Pump(100)
                f.Button9.PerformClick()
                f.ButtonIgual.PerformClick()
                f.ListBoxValues.SelectedItem = "B"
                f.Button10.PerformClick()
                ' A text value is wrapped in single quotes when added, giving KIND = 'B' with a
                ' trailing space.
                sql = f.RichTextBoxSQL.Text
                f.ButtonClear.PerformClick()
                ' After clearing, an expression that matches no city is typed straight into the
                ' box, which gives the no-values message.
                f.RichTextBoxSQL.AppendText("KIND = 'Z' ")
                f.ButtonOK.PerformClick()
                UI.Pump(100)
                ' Switching to the big connection with a condition true for every record gives the
                ' too-many message. Cancel then closes the dialog without adding any layer.
                f.ComboBoxConection.SelectedIndex = 1
                f.ListBoxFields.SelectedItem = "N"
                f.RichTextBoxSQL.AppendText("N > -1 ")
                f.ButtonOK.PerformClick()
                UI.Pump(100)
                f.ButtonCancel.PerformClick()
            End Sub)
            Program.Click(main.mnbAddQuery)
            Assert.Equal({"A", "B"}, values)
            Assert.Equal("KIND = 'B' ", sql)
            Assert.Equal({"The filter expression is not defined.", "The query expression you definied returned no values. Try Again!",
            "The query expression you definied returned more than 32767 features. Try Again!"}, Dialogs.Messages)
            Assert.Equal(0, mdlGlobal.frmMapa(0).Map1.Layers.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddThematicUniqueValuesGivesEachValueItsOwnSymbol()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            ' areas has one polygon for each KIND value, A, B and C, so the value map holds three
            ' values with three distinct colours.
            Dim vm = CType(InsertData.Thematic(main, "areas", Sub(f) f.ListBoxFields.SelectedItem = "KIND"), ValueMapRenderer)
            Dim m = mdlGlobal.frmMapa(0)
            Assert.Equal({"Thematic areas KIND"}, InsertData.Legend())
            Assert.Equal({"TEMATICO", "UNIQUE"}, {m.ptema(0).Tipoprivilia, m.ptema(0).TipoTematico})
            Assert.Equal({"A", "B", "C"}, Enumerable.Range(0, vm.ValueCount).Select(Function(k) vm.Value(k)))
            Assert.Equal(3, Enumerable.Range(0, vm.ValueCount).Select(Function(k) vm.Symbol(k).Color).Distinct().Count())
            ' On points: a town of class B is seen in that class's colour.
            vm = CType(InsertData.Thematic(main, "cities", Sub(f) f.ListBoxFields.SelectedItem = "KIND"), ValueMapRenderer)
            Assert.Equal("B", vm.Value(1))
            ' (-48, -19) is the second city, whose KIND is B. Its symbol colour is converted from
            ' OLE order to ARGB and masked to the low 24 bits, so alpha plays no part in the
            ' comparison.
            Assert.Equal(Drawing.ColorTranslator.FromOle(CInt(vm.Symbol(1).Color)).ToArgb() And &HFFFFFF, ThemeMap.Seen(-48, -19))
        End Sub)
    End Sub

    <Fact>
    Public Sub AddThematicRangesByQuantileOrEqualIntervalRampColoursAndSizes()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            ' Adds a range theme on cities POP with two ranges, a red-to-blue colour ramp and
            ' sizes 4 to 12, using the named classification. It is called twice, so ptema(0) is
            ' Quantile and ptema(1) is Equal Value.
            Dim ranges = Function(kind As String) CType(InsertData.Thematic(main, "cities", Sub(f)
                f.RadioButtonRange.Checked = True
                f.ListBoxFields.SelectedItem = "POP"
                f.nudRanges.Value = 2
                f.cbClassification.Text = kind
                f.pbCorInicial.BackColor = Drawing.Color.Red
                f.pbCorFinal.BackColor = Drawing.Color.Blue
                f.nudSimboloInicial.Value = 4
                f.nudSimboloFinal.Value = 12
            End Sub), ClassBreaksRenderer)
            Dim q = ranges("Quantile"), eq = ranges("Equal Value")
            Dim m = mdlGlobal.frmMapa(0)
            Assert.Equal({"QUANTILE", "EQUAL"}, {m.ptema(0).TipoRange, m.ptema(1).TipoRange})
            ' POP runs from 10 to 50, and the quantile breaks fall on the data values 20 and 40.
            Assert.Equal({20.0, 40.0}, {q.Break(0), q.Break(1)})
            ' Equal interval splits 10 to 50 into three classes of width 40 / 3 = 13.33, giving
            ' breaks 23.33 and 36.67.
            Assert.Equal({23.33, 36.67}, {Math.Round(eq.Break(0), 2), Math.Round(eq.Break(1), 2)})
            ' Colours are stored in OLE order, blue-green-red. Red is 255 and blue is 16711680
            ' (&HFF0000), for the first and last class.
            Assert.Equal({255UI, 16711680UI}, {q.Symbol(0).Color, q.Symbol(2).Color})
            ' Two breaks make three classes, with sizes stepped evenly from 4 to 12.
            Assert.Equal({4.0, 8.0, 12.0}, {CDbl(q.Symbol(0).Size), CDbl(q.Symbol(1).Size), CDbl(q.Symbol(2).Size)})
        End Sub)
    End Sub

    <Fact>
    Public Sub AddThematicDotDensityAndFieldStatistics()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            Dim stats As New List(Of String)
            Dim dot = CType(InsertData.Thematic(main, "areas", Sub(f)
                ' The first btStat press widens the form to 592 with the statistics filled in, and
                ' the second press narrows it back to 392. The figures match POP of areas: 3
                ' values from 100 to 300, mean 200, sum 600.
                f.btStat.PerformClick()
                stats.AddRange({CStr(f.Width), f.tbCount.Text, f.tbMin.Text, f.tbMax.Text, f.tbMean.Text, f.tbSum.Text})
                f.btStat.PerformClick()
                stats.Add(CStr(f.Width))
                f.RadioButtonDot.Checked = True
                f.ListBoxFields.SelectedItem = "POP"
                f.tbDotValue.Text = "25"
            End Sub), DotDensityRenderer)
            Assert.Equal({"592", "3", "100", "300", "200", "600", "392"}, stats)
            Assert.Equal("DOT", mdlGlobal.frmMapa(0).ptema(0).TipoTematico)
            Assert.Equal({"POP", "25"}, {dot.Field, CStr(dot.DotValue)})
        End Sub)
    End Sub

    <Fact>
    Public Sub RemoveThemeTakesTheActiveThemeOffMapAndLegend()
        UI.Run(Sub()
            Dim main = Program.Start()
            InsertData.Connect(main, TestData.Shapes())
            ' Adding the layers one at a time leaves the legend as roads, cities, areas, newest
            ' first.
            For Each n In {"areas", "cities", "roads"}
                InsertData.AddLayers(main, n)
            Next
            Dim m = mdlGlobal.frmMapa(0)
            m.Legenda1.ListView1.Items(1).Selected = True
            ' Row 1 is cities. The Yes answer is set before the menu click, so the confirmation
            ' prompt is accepted.
            Dialogs.Answer = DialogResult.Yes
            Program.Click(main.mnbRemoveLayer)
            Assert.Equal({"Remove the layer cities?"}, Dialogs.Messages)
            Assert.Equal({"roads", "areas"}, InsertData.Legend())
            Assert.Equal(2, m.Map1.Layers.Count)
            ' ptema keeps the remaining themes in the order they were added, areas then roads,
            ' while the legend lists the newest first.
            Assert.Equal({"areas", "roads"}, {m.ptema(0).NomeLegenda, m.ptema(1).NomeLegenda})
            Assert.Equal(-1, m.TemaAtivo)
        End Sub)
    End Sub
End Class

''' <summary>Connection folders for the insert tests: cities (points), roads (lines), areas (polygons).</summary>
Public Module InsertData
    Private ReadOnly gf As New NetTopologySuite.Geometries.GeometryFactory()

    Private Function Feature(ByVal g As NetTopologySuite.Geometries.Geometry, ByVal name As String, ByVal pop As Integer, ByVal kind As String) As NetTopologySuite.Features.IFeature
        Return New NetTopologySuite.Features.Feature(g, New NetTopologySuite.Features.AttributesTable From {{"NAME", name}, {"POP", pop}, {"KIND", kind}})
    End Function

    ''' <summary>
    ''' Only the folder is typed, so the connection takes the next default name. The handler is set
    ''' up before the menu click that shows the dialog.
    ''' </summary>
    Public Sub Connect(ByVal main As frmPrincipal, ByVal dir As String)
        Dialogs.WhenShown(Of frmConexao)(Sub(f)
            f.TextBoxFolder.Text = dir
            f.Button1.PerformClick()
        End Sub)
        Program.Click(main.mnbNewConection)
    End Sub

    ''' <summary>Adds the named shapefiles of the first connection together with Insert > Add Map (they go in the dialog's list order).</summary>
    Public Sub AddLayers(ByVal main As frmPrincipal, ByVal ParamArray names() As String)
        Dialogs.WhenShown(Of frmConexoes)(Sub(f)
            ' The selection is cleared first so that only the named files are picked. A name
            ' missing from the list makes IndexOf return -1, which SetSelected rejects with an
            ' exception.
            f.ListBoxFile.ClearSelected()
            For Each n In names
                f.ListBoxFile.SetSelected(f.ListBoxFile.Items.IndexOf(n), True)
            Next
            f.ButtonOK.PerformClick()
        End Sub)
        Program.Click(main.mnbAddLayer)
    End Sub

    ''' <summary>Insert > Add Thematic on a layer of the first connection; returns the renderer of the new top theme.</summary>
    Public Function Thematic(ByVal main As frmPrincipal, ByVal layer As String, ByVal setUp As Action(Of frmTematico)) As Object
        Dialogs.WhenShown(Of frmTematico)(Sub(f)
            f.ComboBoxLayers.SelectedIndex = f.ComboBoxLayers.Items.IndexOf(layer)
            ' setUp runs after the layer is chosen and before OK, so it can set the field and the
            ' options of the theme.
            setUp(f)
            f.ButtonOK.PerformClick()
        End Sub)
        Program.Click(main.mnbAddThematic)
        Dim m = mdlGlobal.frmMapa(0)
        ' The new theme is last in ptema, at index Layers.Count - 1. Its renderer is a
        ' GroupRenderer, and the result is its first inner renderer, which callers cast to the
        ' kind they expect.
        Return CType(m.ptema(m.Map1.Layers.Count - 1).pTema.Renderer, GroupRenderer).Renderer(0)
    End Function

    Public Function Legend() As String()
        Return mdlGlobal.frmMapa(0).Legenda1.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray()
    End Function
End Module
