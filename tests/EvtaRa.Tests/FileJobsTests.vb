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
    ''' Installs a Letter-size printer "Test" the way Mono lists CUPS printers, as this machine has
    ''' none (print jobs need page settings, which Mono takes from an installed printer).
    ''' </summary>
    Public Sub Printer()
        Dim f = BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance
        Dim asm = GetType(Drawing.Printing.PrinterSettings).Assembly
        Dim services = asm.GetType("System.Drawing.Printing.PrintingServicesUnix", True)
        Dim printers As New Installed()
        Dim ps As New Drawing.Printing.PrinterSettings()
        GetType(Drawing.Printing.PrinterSettings).GetField("paper_sizes", f).SetValue(ps, New Drawing.Printing.PrinterSettings.PaperSizeCollection({New Drawing.Printing.PaperSize("Letter", 850, 1100)}))
        GetType(Drawing.Printing.PrinterSettings).GetField("paper_sources", f).SetValue(ps, New Drawing.Printing.PrinterSettings.PaperSourceCollection({}))
        GetType(Drawing.Printing.PrinterSettings).GetField("printer_resolutions", f).SetValue(ps, New Drawing.Printing.PrinterSettings.PrinterResolutionCollection({}))
        Dim p = Activator.CreateInstance(asm.GetType("System.Drawing.Printing.SysPrn+Printer", True), {"", "", "", ""})
        p.GetType().GetField("Settings").SetValue(p, ps)
        printers("Test") = p
        services.GetField("installed_printers", f).SetValue(Nothing, printers)
        services.GetField("cups_installed", f).SetValue(Nothing, True)
        services.GetField("default_printer", f).SetValue(Nothing, "Test")
    End Sub

    ''' <summary>Mono clears its printer list to reload it from CUPS; this list keeps "Test".</summary>
    Private Class Installed
        Inherits Hashtable
        Public Overrides Sub Clear()
        End Sub
    End Class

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
        Dim dir = TestData.Shapes()
        pconexao(0).Name = "Shapes"
        pconexao(0).Path = dir
        pconexao(0).Ativa = True
        contaconexao = 1
        For Each name In {"areas", "roads", "cities"}
            AddLayer(0, IO.Path.Combine(dir, name & ".shp"))
        Next
        FileJobsKit.Activate(0, 2)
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
        Dialogs.AnswerFile(file)
        Program.Click(main.mnbSaveWorkspace)
        Return file
    End Function

    ''' <summary>Runs one SQL statement on a saved workspace (an SQLite file) and gives its output.</summary>
    Public Function Sql(ByVal file As String, ByVal statement As String) As String
        Dim psi As New Diagnostics.ProcessStartInfo("sqlite3", """" & file & """ """ & statement & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p = Diagnostics.Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
            Return output
        End Using
    End Function

    Public Sub Open(ByVal main As frmPrincipal, ByVal file As String)
        Dialogs.AnswerFile(file)
        Program.Click(main.mnbOpenWorkspace)
        UI.Pump(200)
    End Sub
End Module

Public Class FileJobsTests
    Implements IDisposable

    ''' <summary>Hides the windows and puts the pointer back in the middle of the screen, where Start took it from.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       f.Hide()
                   Next
                   UI.Pump()
               End Sub)
        Process.Start("xdotool", "mousemove 640 512").WaitForExit()
    End Sub
    <Fact>
    Public Sub SaveThenOpenGivesBackTheWorkspace()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   Dim colours = Enumerable.Range(0, 3).Select(Function(i) mdlGlobal.frmMapa(0).ptema(i).pTema.Symbol.Color).ToArray()
                   mdlGlobal.frmMapa(0).Activate()
                   Dim m = mdlGlobal.frmMapa(0)
                   Program.Click(main.mnbScale)
                   XMouse.Drag(m.LabelLegenda, New Drawing.Point(50, 10), New Drawing.Point(250, 70))
                   XMouse.Drag(m.PanelEscala, New Drawing.Point(200, 5), New Drawing.Point(100, -45))
                   Dim placed = (m.Size, m.Legenda1.Location, m.PanelEscala.Location)
                   Dim e = mdlGlobal.frmMapa(0).Map1.Extent
                   Dim extent = {e.Left + e.Width / 2, e.Top, e.Bottom}
                   Dim size = main.Size
                   Dim file = Saved(main, "two")
                   Assert.True(IO.File.Exists(file))
                   Assert.False(mdlGlobal.Arquivo.salvarsimnao)
                   Program.Click(main.mnbNewWorkspace)
                   Assert.Equal(1, contamapa)
                   FileJobsKit.Open(main, file)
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
                   Assert.IsAssignableFrom(Of LabelPlacer)(m0.ptema(2).pTema.Renderer)
                   Assert.Equal(size, main.Size)
                   Assert.Equal(placed, (m0.Size, m0.Legenda1.Location, m0.PanelEscala.Location))
                   Assert.Equal(colours, Enumerable.Range(0, 3).Select(Function(i) m0.ptema(i).pTema.Symbol.Color).ToArray())
                   Assert.Equal({"cities", "roads", "areas"}, m0.Legenda1.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub NewWorkspaceAsksToSaveThenLeavesOneEmptyMap()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   Dialogs.Answer = DialogResult.No
                   Program.Click(main.mnbNewWorkspace)
                   Assert.Equal({CType(Program.GetField(main, "msg"), String())(6)}, Dialogs.Messages.ToArray())
                   Assert.Equal(1, contamapa)
                   Assert.Equal(0, contaconexao)
                   Assert.Equal("Map1", mdlGlobal.frmMapa(0).Text)
                   Assert.Equal(0, mdlGlobal.frmMapa(0).Map1.Layers.Count)
                   Assert.Equal(1, main.MdiChildren.Count(Function(f) f.Visible))
                   Assert.False(mdlGlobal.Arquivo.salvarsimnao)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesEveryTableToTheNewName()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   mdlGlobal.frmMapa(0).Activate()
                   Dim file = IO.Path.Combine(TestData.NewFolder("ws"), "other.gmp")
                   Dialogs.AnswerFile(file)
                   Program.Click(main.mnbSaveWorkspaceAs)
                   Assert.Equal("EvtaRa - other", main.Text)
                   Assert.Equal(1, mdlGlobal.Arquivo.status)
                   For Each table In {"Workspace", "Conexao", "Mapa", "Legenda", "Escala", "Zoom", "Extents", "Texto", "Tema", "PTema", "PLabel"}
                       Assert.NotEqual("0", Sql(file, "select count(*) from " & table))
                   Next
                   Assert.Equal("1.3/2009", Sql(file, "select Versao from Workspace"))
                   ' From now on Save writes there without asking.
                   Program.Click(main.mnbNewMapWindow)
                   Program.Click(main.mnbSaveWorkspace)
                   Assert.Equal("3", Sql(file, "select count(*) from Mapa"))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenAsksForAMissingFolderAndListsMissingFiles()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim dir = Workspace(main)
                   mdlGlobal.frmMapa(0).Activate()
                   Dim file = Saved(main, "moved")
                   Dim moved = TestData.NewFolder("moved")
                   For Each f In IO.Directory.GetFiles(dir).Where(Function(x) Not IO.Path.GetFileName(x).StartsWith("roads"))
                       IO.File.Move(f, IO.Path.Combine(moved, IO.Path.GetFileName(f)))
                   Next
                   IO.Directory.Delete(dir, True)
                   Dim asked As String = Nothing, listed As String() = Nothing
                   Dialogs.WhenShown(Of frmAlteraConexao)(Sub(f)
                                                              asked = f.txtAtual.Text
                                                              f.txtNew.Text = moved
                                                              f.btOK.PerformClick()
                                                          End Sub)
                   Dialogs.WhenShown(Of frmLista)(Sub(f)
                                                      listed = f.ListBox1.Items.Cast(Of String).ToArray()
                                                      f.Close()
                                                  End Sub)
                   FileJobsKit.Open(main, file)
                   Assert.Equal(dir, asked)
                   Assert.Equal(moved, pconexao(0).Path)
                   Assert.Equal(2, mdlGlobal.frmMapa(0).Map1.Layers.Count)
                   Assert.Equal(1, listed.Length)
                   Assert.Contains("roads", listed(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusesAnotherVersionWithItsMessage()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   mdlGlobal.frmMapa(0).Activate()
                   Dim file = Saved(main, "old")
                   Sql(file, "update Workspace set Versao = '0.9/2004'")
                   FileJobsKit.Open(main, file)
                   Assert.Equal({CStr(mdlGlobal.Arquivo.msg(2))}, Dialogs.Messages.ToArray())
                   Assert.Equal(1, contamapa)
                   Assert.Equal(0, mdlGlobal.frmMapa(0).Map1.Layers.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DataWindowColumnsComeBackOnTheirWindowPastOneThatFailed()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim dir = Workspace(main)
                   Dim dbf = IO.Path.Combine(dir, "roads.dbf")
                   Dim good = IO.File.ReadAllBytes(dbf)
                   IO.File.WriteAllBytes(dbf, {1, 2, 3})
                   mdlGlobal.frmMapa(0).Activate()
                   FileJobsKit.Activate(0, 1)
                   Program.Click(main.mnbDataWindow)
                   IO.File.WriteAllBytes(dbf, good)
                   mdlGlobal.frmMapa(0).Activate()
                   FileJobsKit.Activate(0, 0)
                   Program.Click(main.mnbDataWindow)
                   Dim areas As frmDados = pDados(1)
                   Dialogs.WhenShown(Of frmPropDados)(Sub(f)
                                                          f.ch.SetItemChecked(2, False)
                                                          f.btOK.PerformClick()
                                                      End Sub)
                   Program.Click(areas.mnProperties)
                   Assert.Equal({True, True, False}, areas.colVisible)
                   mdlGlobal.frmMapa(0).Activate()
                   Dialogs.Messages.Clear()
                   Dim file = Saved(main, "grids")
                   Assert.Empty(Dialogs.Messages)
                   FileJobsKit.Open(main, file)
                   Assert.Equal(1, pDados.Count)
                   Assert.Equal("areas", CType(pDados(0), frmDados).Text)
                   Assert.Equal({True, True, False}, CType(pDados(0), frmDados).colVisible)
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyAndExportBmpGiveTheMapPicture()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   Dim m = mdlGlobal.frmMapa(0)
                   m.Activate()
                   m.ptema(0).pTema.Symbol.Color = CUInt(Drawing.ColorTranslator.ToOle(Drawing.Color.Blue))
                   Clipboard.Clear()
                   Program.Click(main.mnbCopy)
                   Dim psi As New Diagnostics.ProcessStartInfo("xclip", "-selection clipboard -t image/png -o")
                   psi.UseShellExecute = False
                   psi.RedirectStandardOutput = True
                   Dim png As New IO.MemoryStream()
                   Using p = Diagnostics.Process.Start(psi)
                       ' Pumped, so that the program answers xclip where it holds the clipboard itself.
                       Dim read = p.StandardOutput.BaseStream.CopyToAsync(png)
                       Dim until = DateTime.Now.AddSeconds(5)
                       Do Until read.IsCompleted OrElse DateTime.Now > until
                           UI.Pump()
                       Loop
                       If Not p.HasExited Then p.Kill()
                   End Using
                   Using b As New System.Drawing.Bitmap(png)
                       Assert.Equal(m.Map1.ClientSize, b.Size)
                       Dim inArea = AnnotMap.Px(m, -41, -20)
                       Assert.Equal(Drawing.Color.Blue.ToArgb(), b.GetPixel(inArea.X, inArea.Y).ToArgb())
                   End Using
                   Dim file = IO.Path.Combine(TestData.NewFolder("export"), "map.bmp")
                   Dialogs.AnswerFile(file)
                   Program.Click(main.mnbExport)
                   Using b As New System.Drawing.Bitmap(file)
                       Assert.Equal(m.Map1.ClientSize, b.Size)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintJobsSetUpPreviewAndPrintTheMap()
        UI.Run(Sub()
                   Printer()
                   Dim main = Program.Start()
                   Workspace(main)
                   Dim m = mdlGlobal.frmMapa(0)
                   m.Activate()
                   m.PrintDocument1.DefaultPageSettings.Margins.Left = 40
                   Dialogs.WhenShown(Of Form)(Sub(f) f.AcceptButton.PerformClick())
                   Program.Click(main.mnbPrintSetup)
                   ' One inch, give or take the dialog's round trip through millimetres.
                   Assert.InRange(m.PrintDocument1.DefaultPageSettings.Margins.Left, 98, 100)
                   Assert.True(m.PrintDocument1.DefaultPageSettings.Landscape)
                   Dim previewed = 0
                   Dialogs.WhenShown(Of PrintPreviewDialog)(Sub(f)
                                                                UI.Pump(300)
                                                                previewed = CType(Program.GetField(f.PrintPreviewControl, "page_infos"), Drawing.Printing.PreviewPageInfo()).Length
                                                                f.Close()
                                                            End Sub)
                   Program.Click(main.mnbPrintPreview)
                   UI.Pump(400)
                   Assert.Equal(1, previewed)
                   Dim shot = CType(Program.GetField(m, "Print_Form"), Drawing.Bitmap)
                   Assert.Equal(m.Size, shot.Size)
                   Dim row = shot.Height \ 2
                   Assert.True(Enumerable.Range(0, shot.Width).Any(Function(x) shot.GetPixel(x, row) <> shot.GetPixel(0, row)))
                   Dim pages As New Drawing.Printing.PreviewPrintController
                   m.PrintDocument1.PrintController = pages
                   Dialogs.WhenShown(Of Form)(Sub(f) f.AcceptButton.PerformClick())
                   Program.Click(main.mnbPrintMap)
                   Assert.Equal(1, pages.GetPreviewPageInfo().Length)
                   Dim prn = IO.Path.Combine(TestData.NewFolder("print"), "map.prn")
                   Dialogs.WhenShown(Of frmPrint)(Sub(f)
                                                      f.cbPrinttoFile.Checked = True
                                                      f.tbFile.Text = prn
                                                      f.Button1.PerformClick()
                                                  End Sub)
                   Program.Click(main.mnbPrintVetorial)
                   Assert.True(New IO.FileInfo(prn).Length > 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndCancelKeepsTheProgram()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Workspace(main)
                   Dialogs.Answer = DialogResult.Cancel
                   Program.Click(main.mnbExit)
                   Assert.Equal({CType(Program.GetField(main, "msg"), String())(8)}, Dialogs.Messages.ToArray())
                   Assert.True(main.Visible)
                   mdlGlobal.Arquivo.salvarsimnao = False
                   Dialogs.Answer = DialogResult.No
                   Program.Click(main.mnbExit)
                   Assert.Equal(CType(Program.GetField(main, "msg"), String())(9), Dialogs.Messages.Last())
                   Assert.True(main.Visible)
               End Sub)
    End Sub
End Class
