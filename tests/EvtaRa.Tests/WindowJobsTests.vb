Imports System.Diagnostics
Imports System.Drawing
Imports System.Data
Imports Microsoft.Win32

''' <summary>Options, Window, the data window, Help and start-up jobs.</summary>
Public Class WindowJobsTests

    ''' <summary>
    ''' Language is set to none first, so a write of English can be seen. OK offers only English,
    ''' writes it and shows one restart message. Cancel leaves none and adds no message. English is
    ''' put back at the end for the starts that follow.
    ''' </summary>
    <Fact>
    Public Sub ChangeLanguageListsTheLanguageColumnsWritesTheRegistryAndAsksForARestart()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   ' The key is opened by the path the program writes and reads it with.
                   Dim key = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Privilia\EvtaRa\1.3.3", True)
                   key.SetValue("Language", "none")
                   Dim offered As String() = Nothing
                   Dialogs.WhenShown(Of splashTraducao)(Sub(f)
                                                            offered = f.cbLanguage.Items.Cast(Of String).ToArray()
                                                            f.btOK.PerformClick()
                                                        End Sub)
                   Program.Click(main.mnLanguage)
                   Assert.Equal({"English"}, offered)
                   Assert.Equal("English", key.GetValue("Language"))
                   Assert.Equal({"Restart the software to update the change"}, Dialogs.Messages)
                   ' Cancel writes nothing and says nothing.
                   key.SetValue("Language", "none")
                   Dialogs.WhenShown(Of splashTraducao)(Sub(f) f.btCancel.PerformClick())
                   Program.Click(main.mnLanguage)
                   Assert.Equal("none", key.GetValue("Language"))
                   Assert.Single(Dialogs.Messages)
                   key.SetValue("Language", "English")
               End Sub)
    End Sub

    ''' <summary>
    ''' Cascade marks the workspace as changed, so the panel shows the save flag as True. Button1
    ''' opens frmTeste. Button2 switches to Master mode, which shows the Standard, theme-annotation,
    ''' click-annotation and erase-text items. Button2 pressed on a later panel switches back and
    ''' hides them again.
    ''' </summary>
    <Fact>
    Public Sub DebugPanelShowsTheSaveFlagOpensTheTestWindowAndSwitchesToMasterMode()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Program.Click(main.mnbCascade)
                   Dim shown As String = Nothing
                   Dim teste = False
                   Dialogs.WhenShown(Of frmPainel)(Sub(f)
                                                       shown = f.salvarsimnao.Text
                                                       ' frmTeste opens modally inside this handler, so it is closed from the queue.
                                                       f.BeginInvoke(New Action(Sub()
                                                                                    Dim t = Application.OpenForms.OfType(Of frmTeste)().Single()
                                                                                    teste = t.Visible
                                                                                    t.Close()
                                                                                End Sub))
                                                       f.Button1.PerformClick()
                                                       f.Button2.PerformClick()
                                                       f.Close()
                                                   End Sub)
                   Assert.False(main.mnbStandard.Visible)
                   Program.Click(main.mnbPainel)
                   Assert.Equal("True", shown)
                   Assert.True(teste)
                   Assert.True(main.mnbStandard.Visible AndAlso main.mnbThemeAnn.Visible AndAlso main.mnbClikAnnotation.Visible AndAlso main.mnbApagaText.Visible)
                   ' Normal again hides the Master items.
                   Dialogs.WhenShown(Of frmPainel)(Sub(f)
                                                       f.Button2.PerformClick()
                                                       f.Close()
                                                   End Sub)
                   Program.Click(main.mnbPainel)
                   Assert.False(main.mnbStandard.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Master mode is switched on first because mnbStandard is only visible there. The first pass
    ''' sets the two colours, Esc action 0, no scroll bars and a refresh count of 7, and it toggles
    ''' the scale. The second pass enters a count that is not a number, sets the scale back and
    ''' confirms the font.
    ''' </summary>
    <Fact>
    Public Sub StandardAppliesColoursEscActionScrollBarsRefreshCountAndScaleVisibility()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = mdlGlobal.frmMapa(0)
                   Dim scale = m.mnScale.Checked
                   Dialogs.WhenShown(Of frmPainel)(Sub(f)
                                                       f.Button2.PerformClick()
                                                       f.Close()
                                                   End Sub)
                   Program.Click(main.mnbPainel)
                   Assert.True(main.mnbStandard.Visible)
                   Dialogs.WhenShown(Of frmStandard)(Sub(f)
                                                         f.picBackMap.BackColor = Color.FromArgb(255, 200, 10, 20)
                                                         f.picBackScale.BackColor = Color.FromArgb(255, 10, 200, 20)
                                                         f.cbESC.SelectedIndex = 0
                                                         f.cbScroll.Checked = False
                                                         f.txtRefreshCount.Text = "7"
                                                         f.cbDisplayScale.Checked = Not f.cbDisplayScale.Checked
                                                         f.btOk.PerformClick()
                                                     End Sub)
                   Program.Click(main.mnbStandard)
                   Assert.Equal(Color.FromArgb(255, 200, 10, 20).ToArgb(), m.Map1.BackColor.ToArgb())
                   Assert.Equal(Color.FromArgb(255, 10, 200, 20).ToArgb(), m.Escala.BackColor.ToArgb())
                   Assert.Equal(0, CInt(m.Map1.CancelAction))
                   Assert.False(m.Map1.ScrollBars)
                   Assert.Equal(7, CInt(m.Map1.RefreshCount))
                   Assert.Equal(Not scale, m.mnScale.Checked)
                   ' A count that is not a number keeps the old one, and the rest still applies; a bold
                   ' label font confirmed unchanged in the font dialog stays bold.
                   m.symbolClickAnn.Font.Bold = True
                   Dialogs.WhenShown(Of frmStandard)(Sub(f)
                                                         ' The nested handler picks the dialog form whose
                                                         ' non-public owner field is f.fd. It then presses
                                                         ' the FontDialog's non-public okButton, so the font
                                                         ' comes back unchanged.
                                                         Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                                         Dialogs.WhenShown(Of Form)(Sub(d) CType(GetType(FontDialog).GetField("okButton", flags).GetValue(f.fd), Button).PerformClick(),
                                                                                    Function(d) d.GetType().GetField("owner", flags)?.GetValue(d) Is f.fd)
                                                         ' btFonteClick's OnClick is called through
                                                         ' CallMember, which opens the font dialog that the
                                                         ' handler above answers.
                                                         Program.CallMember(f.btFonteClick, "OnClick", EventArgs.Empty)
                                                         f.txtRefreshCount.Text = "many"
                                                         f.cbDisplayScale.Checked = scale
                                                         ' Finally closes frmStandard even if OK throws, so
                                                         ' the outer click returns and the asserts can run.
                                                         Try
                                                             f.btOk.PerformClick()
                                                         Finally
                                                             f.Close()
                                                         End Try
                                                     End Sub)
                   Program.Click(main.mnbStandard)
                   Assert.Equal(7, CInt(m.Map1.RefreshCount))
                   Assert.Equal(scale, m.mnScale.Checked)
                   Assert.True(m.symbolClickAnn.Font.Bold)
               End Sub)
    End Sub

    ''' <summary>
    ''' A new program has one map, so the first nine clicks raise contamapa to 10 and the tenth
    ''' shows the limit message instead of opening a window. Tile Vertical puts maps 0 and 1 apart
    ''' with no overlap, and Cascade makes them overlap.
    ''' </summary>
    <Fact>
    Public Sub NewMapWindowsUpToTenThenTileVerticallyAndCascade()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   For i = 1 To 10
                       Program.Click(main.mnbNewMapWindow)
                   Next
                   Assert.Equal(10, contamapa)
                   Assert.Equal({"You have used the maximum quantity of Map Window available"}, Dialogs.Messages)
                   Assert.True(Enumerable.Range(0, 10).All(Function(i) mdlGlobal.frmMapa(i).Visible))
                   Program.Click(main.mnbTileVertical)
                   Dim a = mdlGlobal.frmMapa(0).Bounds, b = mdlGlobal.frmMapa(1).Bounds
                   Assert.NotEqual(a.Location, b.Location)
                   Assert.False(a.IntersectsWith(b))
                   Program.Click(main.mnbCascade)
                   Assert.True(mdlGlobal.frmMapa(0).Bounds.IntersectsWith(mdlGlobal.frmMapa(1).Bounds))
                   Assert.True(mdlGlobal.Arquivo.salvarsimnao)
               End Sub)
    End Sub

    ''' <summary>
    ''' Answer registers the input-box handler before each click. A 101-character name is refused
    ''' with one message, and the title stays Rivers.
    ''' </summary>
    <Fact>
    Public Sub RenameTakesTheTypedNameAndRefusesOneOverAHundredCharacters()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = mdlGlobal.frmMapa(0)
                   WindowJobs.Answer("Rivers")
                   Program.Click(main.mnbWindowname)
                   Assert.Equal("Rivers", m.Text)
                   WindowJobs.Answer(New String("x"c, 101))
                   Program.Click(main.mnbWindowname)
                   Assert.Equal("Rivers", m.Text)
                   Assert.Single(Dialogs.Messages)
               End Sub)
    End Sub

    ''' <summary>
    ''' btMapToScale copies PictureBox1's colour (1, 2, 3) to the scale panel. PictureBox1 is then
    ''' set to (40, 50, 60), and Button1 applies that colour to the map along with the toggled scale
    ''' visibility.
    ''' </summary>
    <Fact>
    Public Sub MapPropertiesSetMapAndScaleColoursAndScaleVisibility()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = mdlGlobal.frmMapa(0)
                   Dim scale = m.mnScale.Checked
                   Dialogs.WhenShown(Of frmMapaProp)(Sub(f)
                                                         f.PictureBox1.BackColor = Color.FromArgb(255, 1, 2, 3)
                                                         f.btMapToScale.PerformClick()
                                                         f.PictureBox1.BackColor = Color.FromArgb(255, 40, 50, 60)
                                                         f.cbDisplayScale.Checked = Not scale
                                                         f.Button1.PerformClick()
                                                     End Sub)
                   Program.Click(main.mnbProperties)
                   Assert.Equal(Color.FromArgb(255, 40, 50, 60).ToArgb(), m.Map1.BackColor.ToArgb())
                   Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb(), m.PanelEscala.BackColor.ToArgb())
                   Assert.Equal(Not scale, m.mnScale.Checked)
               End Sub)
    End Sub

    ''' <summary>
    ''' The grid's NAME column must list the layer's records in the same order. The columns are
    ''' NAME, POP and KIND. The status bar shows Record 1/5, Column 3 and the layer name.
    ''' </summary>
    <Fact>
    Public Sub DataWindowShowsTheLayersRecordsWithRecordAndColumnInTheStatusBar()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = WindowJobs.Layer(main)
                   Dim dados = WindowJobs.OpenData(main)
                   Assert.Equal(WindowJobs.LayerNames(m.ptema(0).pTema.Records), WindowJobs.GridNames(dados))
                   Assert.Equal({"NAME", "POP", "KIND"}, dados.dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToUpper()).ToArray())
                   Assert.Equal("Record 1/5", main.StatusBarPanel3.Text)
                   Assert.Equal("Column 3", main.StatusBarPanel5.Text)
                   Assert.Equal("cities", main.StatusBarPanel4.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The filter form builds the query POP &gt; 25 on cities and names it big. With POP values of
    ''' 10 to 50, the query keeps 30, 40 and 50, which are Gamma, Delta and Epsilon. The grid must
    ''' match the RecordsQuery of the active query theme.
    ''' </summary>
    <Fact>
    Public Sub DataWindowOfAQueryThemeShowsOnlyItsMatchingRecords()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = WindowJobs.Layer(main)
                   Dialogs.WhenShown(Of frmFilter)(Sub(f)
                                                       f.ComboBoxLayers.SelectedIndex = f.ComboBoxLayers.Items.Cast(Of Object).ToList().FindIndex(Function(x) CStr(x).StartsWith("cities"))
                                                       f.ListBoxFields.SelectedIndex = 0
                                                       f.RichTextBoxSQL.Text = "POP > 25 "
                                                       f.TextBoxQueryName.Text = "big"
                                                       f.ButtonOK.PerformClick()
                                                   End Sub)
                   Program.Click(main.mnbAddQuery)
                   ' Row 0 holds the newest theme, the query, so selecting it makes the query the
                   ' active theme.
                   m.Legenda1.ListView1.Items(0).Selected = True
                   Assert.Equal("big", m.ptema(m.TemaAtivo).NomeLegenda)
                   Dim dados = WindowJobs.OpenData(main)
                   Assert.Equal({"Gamma", "Delta", "Epsilon"}, WindowJobs.GridNames(dados))
                   Assert.Equal(WindowJobs.LayerNames(m.ptema(m.TemaAtivo).RecordsQuery), WindowJobs.GridNames(dados))
               End Sub)
    End Sub

    <Fact>
    Public Sub DataWindowWithoutAnActiveThemeOpensNothingAndSaysSo()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   ' Program.Start alone loads no layer, so there is no active theme and pDados
                   ' must not grow.
                   Dim before = pDados.Count
                   Program.Click(main.mnbDataWindow)
                   Assert.Equal({"There is no active theme selected in the legend."}, Dialogs.Messages)
                   Assert.Equal(before, pDados.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Ignoring case, a search for a finds record 0 first, and Find Next moves on to record 2.
    ''' Records 0 and 2 both have KIND A, and Beta, record 1, has no field that begins with a. With
    ''' case on, a finds nothing and shows the one message, while Del finds Delta at 3.
    ''' </summary>
    <Fact>
    Public Sub FindAndFindNextMatchAPrefixWithOrWithoutCase()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   WindowJobs.Layer(main)
                   Dim dados = WindowJobs.OpenData(main)
                   Program.Click(dados.mnProcurar)
                   Dim find = dados.frmFind
                   find.tb.Text = "a"
                   find.btFind.PerformClick()
                   Assert.Equal(0, dados.com.Position)
                   find.btFindNext.PerformClick()
                   Assert.Equal(2, dados.com.Position)
                   find.cbUpper.Checked = True
                   find.btFind.PerformClick()
                   find.tb.Text = "Del"
                   find.btFind.PerformClick()
                   Assert.Equal(3, dados.com.Position)
                   Assert.Equal({"It was not possible to find 'a'"}, Dialogs.Messages)
                   find.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Unchecking item 1 (POP) and choosing style 1 leaves the NAME and KIND columns and colVisible
    ''' {True, False, True}. The style gives a Lavender alternating back colour, and all five rows
    ''' remain.
    ''' </summary>
    <Fact>
    Public Sub TablePropertiesShowTheCheckedFieldsInTheChosenStyle()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   WindowJobs.Layer(main)
                   Dim dados = WindowJobs.OpenData(main)
                   Dialogs.WhenShown(Of frmPropDados)(Sub(f)
                                                          f.ch.SetItemChecked(1, False)
                                                          f.lbxStilos.SelectedIndex = 1
                                                          f.btOK.PerformClick()
                                                      End Sub)
                   Program.Click(dados.mnProperties)
                   Assert.Equal({"NAME", "KIND"}, dados.dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToUpper()).ToArray())
                   Assert.Equal({True, False, True}, dados.colVisible)
                   Assert.Equal(Color.Lavender, dados.dgDados.AlternatingBackColor)
                   Assert.Equal(5, dados.dt.Rows.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Closing the active map window also turns off its data window's ativo flag and brings
    ''' contamapa to 0.
    ''' </summary>
    <Fact>
    Public Sub ClosingAMapClosesItsDataWindows()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = WindowJobs.Layer(main)
                   Dim dados = WindowJobs.OpenData(main)
                   m.Activate()
                   UI.Pump()
                   Program.Click(main.mnbClose)
                   Assert.True(m.IsDisposed OrElse Not m.Visible)
                   Assert.False(dados.ativo)
                   Assert.Equal(0, contamapa)
               End Sub)
    End Sub

    ''' <summary>
    ''' The statistics of POP 10, 20, 30, 40 and 50 are count 5, min 10, max 50, mean 30 and sum
    ''' 150. The squared deviations 400, 100, 0, 100 and 400 add up to 1000, and 1000 / 5 = 200,
    ''' whose square root is 14.1421. Dividing by 4 would give 15.8114 instead.
    ''' </summary>
    <Fact>
    Public Sub FieldStatisticsOfTheActiveThemesNumericField()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim m = WindowJobs.Layer(main)
                   Dim shown As String() = Nothing
                   Dialogs.WhenShown(Of frmStat)(Sub(f)
                                                     shown = {CStr(f.cbFields.SelectedItem), f.lbConta.Text, f.lbMinimo.Text, f.lbMaximo.Text, f.lbMedia.Text, f.lbSoma.Text, Math.Round(CDbl(f.lbDesvio.Text), 4).ToString()}
                                                     f.Close()
                                                 End Sub)
                   ' The statistics command is taken from the legend's own menu, and the pump lets
                   ' frmStat open and be answered.
                   m.Legenda1.mnStat.PerformClick()
                   UI.Pump(200)
                   Assert.Equal({"POP", "5", "10", "50", "30", "150", "14.1421"}, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpTopicsHandsTheShippedHelpFileToTheSystem()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   ' The opener script has to be on PATH before the click, because Help Topics
                   ' hands its file to the system from inside that click.
                   Dim calls = WindowJobs.Handler()
                   Program.Click(main.mnbHelpTopics)
                   Dim target = WindowJobs.Handed(calls)
                   Assert.Equal(IO.Path.Combine(ProgramPath, "Help/Help.html"), target)
                   Assert.Contains("<h1>EvtaRa Help</h1>", IO.File.ReadAllText(target))
                   Assert.Empty(Dialogs.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheEditionAndCloses()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim texts As String() = Nothing
                   Dialogs.WhenShown(Of frmAbout)(Sub(f)
                                                      texts = {f.Text, CStr(f.lbNome.Visible), CStr(f.lbEVA.Visible)}
                                                      f.btOK.PerformClick()
                                                  End Sub)
                   Program.Click(main.mnbAbout)
                   Assert.Equal({"About", "True", "False"}, texts)
               End Sub)
    End Sub

    ''' <summary>
    ''' The splash must close by itself, after at least 1.5 seconds. In frmBuy, btBuy hands an
    ''' address to the system opener, which the script from Handler records.
    ''' </summary>
    <Fact>
    Public Sub SplashClosesByItselfAndBuyOpensTheAddressThroughTheSystem()
        UI.Run(Sub()
                   Program.Start()
                   Dim started = DateTime.Now
                   Using s As New frmSplash
                       s.ShowDialog()
                   End Using
                   Assert.True(DateTime.Now - started >= TimeSpan.FromSeconds(1.5))
                   Dim calls = WindowJobs.Handler()
                   Dialogs.WhenShown(Of frmBuy)(Sub(f)
                                                    f.btBuy.PerformClick()
                                                    f.btOK.PerformClick()
                                                End Sub)
                   Using b As New frmBuy
                       b.ShowDialog()
                   End Using
                   Assert.Equal("http://www.vendor.example/viewer", WindowJobs.Handed(calls))
               End Sub)
    End Sub

    ''' <summary>
    ''' The start command, on a fresh registry, writes the trial dates; the next start reads them
    ''' back (traced as the program converts them) as the day they were written. The start still
    ''' ends with the licence message.
    ''' </summary>
    <Fact>
    Public Sub TrialDatesWrittenAtTheFirstStartAreReadBackAtTheNext()
        ' The registry store is a new folder, so the first start finds no trial values.
        Dim store = TestData.NewFolder("registry")
        ' The program's key lives under this lower-cased path in the store, with its values in
        ' values.xml.
        Dim values = IO.Path.Combine(store, "LocalMachine/software/privilia/evtara/1.3.3/values.xml")
        ' The first start converts no integers before its licence message, yet it writes both the
        ' EVA and ACC values.
        Assert.Empty(WindowJobs.StartReads(store))
        Dim written = IO.File.ReadAllText(values)
        Assert.Contains("name=""EVA""", written)
        Assert.Contains("name=""ACC""", written)
        Dim today = DateTime.Now
        ' At the second start, the first six conversions are today's day, month and year, once for
        ' each of the two stored values.
        Dim d = {today.Day, today.Month, today.Year}
        Assert.Equal(d.Concat(d).ToArray(), WindowJobs.StartReads(store).Take(6).ToArray())
        ' The second start only reads, so the values file is unchanged.
        Assert.Equal(written, IO.File.ReadAllText(values))
    End Sub
End Class

Public Module WindowJobs
    ''' <summary>
    ''' Five levels above the test output folder is the folder that holds 005_EvtaRa/run-evtara.sh.
    ''' </summary>
    Private ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    ''' <summary>Answers the next input box with text.</summary>
    Public Sub Answer(ByVal text As String)
        ' The handler fills the first text box and presses the form's accept button, which is cast
        ' to Button here.
        Dialogs.WhenShown(Of Form)(Sub(f)
                                       f.Controls.OfType(Of TextBox)().First().Text = text
                                       CType(f.AcceptButton, Button).PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>A connection to the test shapes and the cities layer on map 0, made the active theme.</summary>
    Public Function Layer(ByVal main As frmPrincipal) As frmMapa
        ' The layer has the same five points as ViewKit's cities, named Alpha to Epsilon, with POP
        ' 10 to 50 and KIND A for even i and B for odd i.
        Dim dir = TestData.NewFolder("window")
        Dim gf As New NetTopologySuite.Geometries.GeometryFactory()
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(Enumerable.Range(0, 5).Select(Function(i) New NetTopologySuite.Features.Feature(gf.CreatePoint(New NetTopologySuite.Geometries.Coordinate(-50 + i * 2, -20 + i)),
            New NetTopologySuite.Features.AttributesTable From {{"NAME", {"Alpha", "Beta", "Gamma", "Delta", "Epsilon"}(i)}, {"POP", (i + 1) * 10}, {"KIND", If(i Mod 2 = 0, "A", "B")}})), IO.Path.Combine(dir, "cities.shp"))
        ' frmConexao gets the folder and Button1 makes the connection. The handler is registered
        ' before the click because the form is modal.
        Dialogs.WhenShown(Of frmConexao)(Sub(f)
                                             f.TextBoxFolder.Text = dir
                                             f.Button1.PerformClick()
                                         End Sub)
        Program.Click(main.mnbNewConection)
        ' The selection is cleared first, so only the entry starting with cities is added.
        Dialogs.WhenShown(Of frmConexoes)(Sub(f)
                                              f.ListBoxFile.ClearSelected()
                                              f.ListBoxFile.SetSelected(f.ListBoxFile.Items.Cast(Of Object).ToList().FindIndex(Function(x) CStr(x).StartsWith("cities")), True)
                                              f.ButtonOK.PerformClick()
                                          End Sub)
        Program.Click(main.mnbAddLayer)
        Dim m = mdlGlobal.frmMapa(0)
        ' cities is the only theme, so legend row 0 is that theme and selecting it makes it
        ' active.
        m.Legenda1.ListView1.Items(0).Selected = True
        UI.Pump()
        Return m
    End Function

    Public Function OpenData(ByVal main As frmPrincipal) As frmDados
        Program.Click(main.mnbDataWindow)
        UI.Pump(100)
        ' The data window just opened is the last entry in pDados.
        Return CType(pDados(pDados.Count - 1), frmDados)
    End Function

    Public Function GridNames(ByVal dados As frmDados) As String()
        ' DataGrid.Item takes a row and then a column, so this reads column 0 (NAME) for each of
        ' the com.Count rows.
        Return Enumerable.Range(0, dados.com.Count).Select(Function(i) CStr(dados.dgDados.Item(i, 0))).ToArray()
    End Function

    Public Function LayerNames(ByVal rs As Object) As String()
        Dim names As New List(Of String)
        ' rs is late bound, so MoveFirst, EOF and Fields are resolved at run time. The loop reads
        ' NAME from the first record to EOF and leaves the recordset at EOF.
        rs.MoveFirst()
        Do While Not rs.EOF
            names.Add(CStr(rs.Fields("NAME").Value))
            rs.MoveNext()
        Loop
        Return names.ToArray()
    End Function

    ''' <summary>A stand-in for the system's opener (xdg-open) first on PATH, recording what it is handed.</summary>
    Public Function Handler() As String
        ' The script writes its first argument with printf '%s', without a newline, so Handed
        ' returns exactly what the program passed.
        Dim dir = TestData.NewFolder("handler")
        Dim calls = IO.Path.Combine(dir, "calls")
        IO.File.WriteAllText(IO.Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & calls & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(dir, "xdg-open")).WaitForExit()
        ' The folder is put in front of PATH, so the program finds this script before any system
        ' opener.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return calls
    End Function

    Public Function Handed(ByVal calls As String) As String
        ' The loop pumps the UI while it waits, up to ten seconds, for the script to write its
        ' file.
        Dim until = DateTime.Now.AddSeconds(10)
        Do While Not IO.File.Exists(calls) AndAlso DateTime.Now < until
            UI.Pump(50)
        Loop
        Return IO.File.ReadAllText(calls)
    End Function

    ''' <summary>
    ''' Runs the start command against the registry store in folder store up to its licence message,
    ''' and returns the integers the program converted from text on the way (CInt), in order.
    ''' </summary>
    Public Function StartReads(ByVal store As String) As List(Of Integer)
        ' UseShellExecute is off so that standard output can be redirected and read line by line.
        Dim psi As New ProcessStartInfo("bash", IO.Path.Combine(Root, "005_EvtaRa/run-evtara.sh"))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        ' MONO_REGISTRY_PATH points Mono's registry at the store folder. The trace option prints
        ' each entry to MessageBox.Show and each ToInteger result.
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = store
        psi.EnvironmentVariables("MONO_ENV_OPTIONS") = "--trace=M:System.Windows.Forms.MessageBox:Show,M:Microsoft.VisualBasic.CompilerServices.Conversions:ToInteger"
        Dim reads As New List(Of Integer)
        Dim shown As String = Nothing
        Using p = Process.Start(psi)
            Dim until = DateTime.Now.AddSeconds(90)
            ' Reading stops at the first message box, at the end of the output, or after 90
            ' seconds.
            Do While shown Is Nothing AndAlso DateTime.Now < until
                Dim line = p.StandardOutput.ReadLine()
                If line Is Nothing Then Exit Do
                If line.Contains("ENTER: System.Windows.Forms.MessageBox:Show") Then shown = line
                ' The converted integer follows the last = of the LEAVE line.
                If line.Contains("LEAVE: Microsoft.VisualBasic.CompilerServices.Conversions:ToInteger (string)result=") Then reads.Add(CInt(line.Substring(line.LastIndexOf("=") + 1)))
            Loop
            ' Mono's registry store writes a change out a few seconds after it; the run then ends
            ' at its message box (the start test answers that box; here focus may be elsewhere).
            Threading.Thread.Sleep(5000)
            ' The run waits at its message box, so it is killed once the sleep has let the
            ' registry write finish.
            p.Kill()
            p.WaitForExit()
        End Using
        ' Every start must end with the licence message, which also confirms the loop reached a
        ' message box.
        Assert.Contains("The license file is not found", shown)
        Return reads
    End Function
End Module
