' Handles the main form's commands for interface language, the attribute data window, theme
' colors, saved map extents, annotation modes and KML export. Most handlers take the active MDI
' child as Current and read its indice and TemaAtivo. They use these to index mdlGlobal.frmMapa
' and its ptema collection, so each command acts on the active theme of the active map. Every
' color button ends in mudarCor, whose effect depends on the Fill/Outline toggle pair kept
' mutually exclusive by btFill_Activate and btOutline_Activate. A color change rebuilds the
' theme's legend icons, refreshes the map and marks the workspace as needing a save.
Imports MapObjectsLT2
Imports Microsoft.Win32
Imports TD.SandBar
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Security.Permissions


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads language.txt as a delimited text table through the Jet OLE DB provider with HDR=yes,
    ''' so the header row supplies the column names offered as languages. Returns the chosen column
    ''' name, or the sentinel "Error" when the dialog is not confirmed or reading fails; callers
    ''' must test for that sentinel.
    ''' </summary>
    Public Function splashTraducao() As String
        Dim splash As New splashTraducao
        Dim oleDbConnection_0 As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ProgramPath & "\System\language;Extended Properties=""text;HDR=yes;FMT=Delimited""")
        Dim oleDbDataAdapter_0 As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM [language.txt]", oleDbConnection_0)

        Dim _dataTable As DataTable = New DataTable("Tabela")
        Dim a, i As Integer
        Dim lang As String
        Try
            oleDbDataAdapter_0.Fill(_dataTable)
            i = _dataTable.Columns.Count

            ' Columns 0 to 2 are skipped and only later columns are listed; a file with 6 columns
            ' offers columns 3, 4 and 5.
            For a = 3 To i - 1
                splash.cbLanguage.Items.Add(_dataTable.Columns(a).ColumnName)
            Next a

            ' With fewer than 4 columns the combo is empty, so setting index 0 throws and the
            ' Catch returns "Error".
            splash.cbLanguage.SelectedIndex = 0


            splash.ShowDialog()
            ' ok is set by the splash dialog; closing it any other way leaves ok False and yields
            ' the sentinel.
            If splash.ok = True Then
                lang = splash.cbLanguage.Text
            Else
                lang = "Error"
            End If

        Catch exception_0 As Exception

            MsgBox(exception_0.Message, MsgBoxStyle.Critical)
            lang = "Error"

        End Try
        ' Disposal sits after the Try so it runs on both the success and the failure path.
        splash.Dispose()
        oleDbConnection_0.Dispose()

        Return lang

    End Function

    ''' <summary>
    ''' Saves the chosen language to a versioned key under HKEY_LOCAL_MACHINE, opened writable.
    ''' Nothing is written when the user cancels, when the key does not exist, or when opening or
    ''' writing fails; writing to LocalMachine usually needs elevated rights, and such errors are
    ''' shown in a message box.
    ''' </summary>
    Private Sub mnLanguage_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnLanguage.Activate
        Dim lang As String
        lang = splashTraducao()
        Dim reg As RegistryKey
        If lang <> "Error" Then
            Try
                reg = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Privilia\EvtaRa\1.3.3", True)
                If reg IsNot Nothing Then
                    reg.SetValue("Language", lang)
                    MsgBox(msg(24))
                End If
            Catch exception_0 As Exception
                MsgBox(exception_0.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens an attribute window (frmDados) for the active theme of the active map. Image themes
    ''' and TEXTO themes are refused with msg(30), and a negative TemaAtivo, meaning no active
    ''' theme, gets msg(31).
    ''' </summary>
    Private Sub mnbDataWindow_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDataWindow.Activate
        If ActiveMdiChild.Name = "frmMapa" Then
            Dim janela As New frmDados(Me)
            Current = ActiveMdiChild
            Dim indexMapa, indexTema As Integer
            indexMapa = Current.indice
            indexTema = Current.TemaAtivo
            If indexTema >= 0 Then
                If mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipo <> "IMAGEM" Then
                    ' The layer is cast to IMoMapLayer to read the source file path the window
                    ' loads from.
                    janela.file = CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).File
                    janela.nome = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda
                    janela.tipoPrivilia = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia
                    ' QUERY themes also hand over their StringQuery; TEXTO themes stop here before
                    ' the window is registered or shown.
                    If janela.tipoPrivilia = "QUERY" Then
                        janela.query = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).StringQuery
                    ElseIf janela.tipoPrivilia = "TEXTO" Then
                        MsgBox(msg(30))
                        Exit Sub
                    End If
                    janela.MdiParent = Me
                    janela.Text = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda
                    janela.temaRelacionado = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda
                    janela.pathRelacionado = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Path
                    janela.indiceMapa = indexMapa
                    janela.indiceTema = indexTema
                    janela.indiceTemaGeral = mdlGlobal.frmMapa(indexMapa).ptema(indexTema).indiceGeral
                    ' The window joins pDados and takes the current contadados as its indice, then
                    ' the counter advances, so each window opened gets the next number.
                    pDados.Add(janela)
                    janela.indice = contadados
                    contadados = contadados + 1

                    janela.Show()
                    ' zica is read only after Show; when the window sets it during loading, it is
                    ' closed at once.
                    If janela.zica = True Then
                        janela.Close()
                    End If
                    Exit Sub
                Else
                    MsgBox(msg(30))
                End If
            Else
                MsgBox(msg(31))
            End If
        Else
            MsgBox("")
        End If
    End Sub

    ''' <summary>
    ''' Redo is forwarded to the active child without checking its type.
    ''' </summary>
    Private Sub mnbRedoView_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbRedoView.Activate
        Current = ActiveMdiChild
        Current.Redo()
    End Sub
    ''' <summary>
    ''' Each palette button passes the red, green and blue values spelled out in its own name to
    ''' mudarCor.
    ''' </summary>
    Private Sub bt0_0_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_0_0.Activate
        mudarCor(0, 0, 0)
    End Sub

    Private Sub bt0_0_255_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_0_255.Activate
        mudarCor(0, 0, 255)

    End Sub

    Private Sub bt0_128_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_128_0.Activate
        mudarCor(0, 128, 0)

    End Sub

    Private Sub bt255_255_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt255_255_0.Activate
        mudarCor(255, 255, 0)

    End Sub

    Private Sub bt255_255_255_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt255_255_255.Activate
        mudarCor(255, 255, 255)

    End Sub

    Private Sub bt255_0_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt255_0_0.Activate
        mudarCor(255, 0, 0)

    End Sub

    Private Sub bt0_255_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_255_0.Activate
        mudarCor(0, 255, 0)

    End Sub

    Private Sub bt0_0_128_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_0_128.Activate
        mudarCor(0, 0, 128)

    End Sub

    Private Sub bt0_128_128_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_128_128.Activate
        mudarCor(0, 128, 128)

    End Sub

    Private Sub bt0_255_255_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt0_255_255.Activate
        mudarCor(0, 255, 255)

    End Sub

    Private Sub bt128_0_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt128_0_0.Activate
        mudarCor(128, 0, 0)

    End Sub

    Private Sub bt128_0_128_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt128_0_128.Activate
        mudarCor(128, 0, 128)

    End Sub

    Private Sub bt128_128_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt128_128_0.Activate
        mudarCor(128, 128, 0)

    End Sub

    Private Sub bt128_128_128_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt128_128_128.Activate
        mudarCor(128, 128, 128)

    End Sub

    Private Sub bt192_192_192_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt192_192_192.Activate
        mudarCor(192, 192, 192)

    End Sub
    Private Sub bt255_0_255_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt255_0_255.Activate
        mudarCor(255, 0, 255)

    End Sub

    ''' <summary>
    ''' Applies an RGB color to the active theme, to the fill or the outline depending on btFill.
    ''' QUERY themes store their colors in a value-map renderer, so that renderer is recolored;
    ''' other themes just have their layer Symbol changed. In both cases the legend icons are then
    ''' rebuilt and the map refreshed.
    ''' </summary>
    Public Sub mudarCor(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)
        Current = ActiveMdiChild
        Dim indexMapa As Integer = Current.indice
        Dim indexTema As Integer = Current.TemaAtivo
        Dim symbol1 As Symbol
        Dim renderer As GroupRenderer
        Dim novariler As GroupRenderer
        Dim rendererT As ValueMapRenderer
        Dim label1 As LabelPlacer
        ' A QUERY layer's renderer is expected to be a GroupRenderer holding a ValueMapRenderer
        ' first and, when Count is 2, a LabelPlacer second.
        If mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia = "QUERY" Then
            renderer = CType(CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Renderer, MapObjectsLT2.GroupRenderer)
            rendererT = CType(renderer.Renderer(0), MapObjectsLT2.ValueMapRenderer)
            If renderer.Count = 2 Then
                label1 = CType(renderer.Renderer(1), MapObjectsLT2.LabelPlacer)
            End If

            symbol1 = New SymbolClass
            With symbol1
                ' symbol1 is replaced by the layer's own Symbol, so the changes below act on the
                ' layer's symbol and later feed the legend icons.
                symbol1 = CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Symbol
                If btFill.Checked = True Then
                    ' RGB packs red in the low byte, then green, then blue: RGB(255, 0, 0) is 255
                    ' and RGB(0, 0, 255) is 16711680.
                    CType(rendererT.DefaultSymbol, IMoSymbol).Color = Convert.ToUInt32(RGB(r, g, b))
                    ' Copying the default color onto the layer Symbol keeps the legend icon and
                    ' the color dialog's starting color in step with what the renderer draws.
                    CType(symbol1, IMoSymbol).Color = CType(rendererT.DefaultSymbol, IMoSymbol).Color
                    Dim i As Integer = 0
                    ' Every value class gets the same color as the default symbol, so the whole
                    ' query theme is drawn in one color.
                    For i = 0 To rendererT.ValueCount - 1
                        CType(rendererT.Symbol(i), IMoSymbol).Color = CType(rendererT.DefaultSymbol, IMoSymbol).Color
                    Next i
                Else

                    CType(rendererT.DefaultSymbol, IMoSymbol).OutlineColor = Convert.ToUInt32(RGB(r, g, b))
                    CType(symbol1, IMoSymbol).OutlineColor = CType(rendererT.DefaultSymbol, IMoSymbol).OutlineColor
                    Dim i As Integer = 0
                    For i = 0 To rendererT.ValueCount - 1
                        CType(rendererT.Symbol(i), IMoSymbol).OutlineColor = CType(rendererT.DefaultSymbol, IMoSymbol).OutlineColor
                    Next i
                End If

                ' A new GroupRenderer is built from the same sub-renderers and assigned back to
                ' the layer, keeping the label placer only when one was present.
                novariler = New GroupRenderer
                novariler.Add(rendererT)
                If renderer.Count = 2 Then
                    novariler.Add(label1)
                End If
                CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Renderer = novariler

                renderer = Nothing
                novariler = Nothing
                rendererT = Nothing
                label1 = Nothing
            End With

        Else

            symbol1 = New SymbolClass
            With symbol1
                symbol1 = CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Symbol
                If btFill.Checked = True Then
                    CType(symbol1, IMoSymbol).Color = Convert.ToUInt32(RGB(r, g, b))
                Else
                    ' Line symbols are left unchanged in outline mode, although their legend icons
                    ' are still rebuilt below.
                    If CType(CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Symbol, IMoSymbol).SymbolType <> SymbolTypeConstants.moLineSymbol Then
                        CType(symbol1, IMoSymbol).OutlineColor = Convert.ToUInt32(RGB(r, g, b))
                    End If
                End If
            End With

        End If
        ' The old legend bitmaps are disposed before being replaced. InsertIcone is called twice
        ' with the updated symbol, with False for Figura and True for FiguraEscala, and
        ' TipoTematico here is this form's own member, not the theme's.
        mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Figura.Dispose()
        mdlGlobal.frmMapa(indexMapa).ptema(indexTema).FiguraEscala.Dispose()
        mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Figura = mdlGlobal.frmMapa(indexMapa).Legenda1.InsertIcone(symbol1, "NORMAL", TipoTematico, False)
        mdlGlobal.frmMapa(indexMapa).ptema(indexTema).FiguraEscala = mdlGlobal.frmMapa(indexMapa).Legenda1.InsertIcone(symbol1, "NORMAL", TipoTematico, True)
        mdlGlobal.frmMapa(indexMapa).Legenda1.iniciar2()
        mdlGlobal.frmMapa(indexMapa).habilitarActive()
        mdlGlobal.frmMapa(indexMapa).Map1.CtlRefresh()

        ' Flags the workspace as changed and enables saving it.
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub

    ''' <summary>
    ''' Fill and Outline act as a radio pair: activating the unchecked one swaps both states, and
    ''' activating the checked one changes nothing, so exactly one stays checked.
    ''' </summary>
    Private Sub btFill_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFill.Activate
        If btFill.Checked = False Then
            btFill.Checked = True
            btOutline.Checked = False
        End If
    End Sub

    Private Sub btOutline_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btOutline.Activate
        If btOutline.Checked = False Then
            btFill.Checked = False
            btOutline.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the active map's current extent through guardaExtent; it does nothing when the active
    ''' child is not a map.
    ''' </summary>
    Private Sub mnSaveExtent_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSaveExtent.Activate
        If ActiveMdiChild.Name = "frmMapa" Then
            Current = ActiveMdiChild
            Dim indexMapa As Integer = Current.indice
            Dim indexTema As Integer = Current.TemaAtivo
            mdlGlobal.frmMapa(indexMapa).guardaExtent()
        End If
    End Sub

    ''' <summary>
    ''' Extent menu items 0 to 19 each restore the saved extent slot with the same number through
    ''' extentAtivate.
    ''' </summary>
    Private Sub mnExtent0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent0.Activate
        extentAtivate(0)
    End Sub
    Private Sub mnExtent1_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent1.Activate
        extentAtivate(1)
    End Sub
    Private Sub mnExtent2_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent2.Activate
        extentAtivate(2)
    End Sub
    Private Sub mnExtent3_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent3.Activate
        extentAtivate(3)
    End Sub
    Private Sub mnExtent4_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent4.Activate
        extentAtivate(4)
    End Sub
    Private Sub mnExtent5_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent5.Activate
        extentAtivate(5)
    End Sub
    Private Sub mnExtent6_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent6.Activate
        extentAtivate(6)
    End Sub
    Private Sub mnExtent7_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent7.Activate
        extentAtivate(7)
    End Sub
    Private Sub mnExtent8_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent8.Activate
        extentAtivate(8)
    End Sub
    Private Sub mnExtent9_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent9.Activate
        extentAtivate(9)
    End Sub
    Private Sub mnExtent10_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent10.Activate
        extentAtivate(10)
    End Sub
    Private Sub mnExtent11_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent11.Activate
        extentAtivate(11)
    End Sub
    Private Sub mnExtent12_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent12.Activate
        extentAtivate(12)
    End Sub
    Private Sub mnExtent13_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent13.Activate
        extentAtivate(13)
    End Sub
    Private Sub mnExtent14_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent14.Activate
        extentAtivate(14)
    End Sub
    Private Sub mnExtent15_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent15.Activate
        extentAtivate(15)
    End Sub
    Private Sub mnExtent16_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent16.Activate
        extentAtivate(16)
    End Sub
    Private Sub mnExtent17_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent17.Activate
        extentAtivate(17)
    End Sub
    Private Sub mnExtent18_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent18.Activate
        extentAtivate(18)
    End Sub
    Private Sub mnExtent19_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtent19.Activate
        extentAtivate(19)
    End Sub

    ''' <summary>
    ''' Restores saved extent slot l on the active map, but only when the active child is a map
    ''' form.
    ''' </summary>
    Private Sub extentAtivate(ByVal l As Integer)
        If ActiveMdiChild.Name = "frmMapa" Then
            Current = ActiveMdiChild
            Dim indexMapa As Integer = Current.indice
            Dim indexTema As Integer = Current.TemaAtivo
            mdlGlobal.frmMapa(indexMapa).recuperaExtent(l)
        End If
    End Sub
    ''' <summary>
    ''' Forwards to the active map's extents method when the active child is a map form.
    ''' </summary>
    Private Sub mnbExtents_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExtents.Activate
        If ActiveMdiChild.Name = "frmMapa" Then
            Current = ActiveMdiChild
            Dim indexMapa As Integer = Current.indice
            Dim indexTema As Integer = Current.TemaAtivo
            mdlGlobal.frmMapa(indexMapa).extents()
        End If
    End Sub

    ''' <summary>
    ''' Clears the other tool buttons first so only this mode shows as checked, shows the field
    ''' toolbar, then puts the active child into click-annotation mode.
    ''' </summary>
    Private Sub mnbClikAnnotation_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbClikAnnotation.Activate
        Current = ActiveMdiChild
        DesmarcarBotoes()
        mnbClikAnnotation.Checked = True
        toolbarCampo.Visible = True
        Current.clickAnnotation()
    End Sub

    ''' <summary>
    ''' Theme annotation, standard mode and text erasing are forwarded to the active child in the
    ''' same way, without changing any buttons.
    ''' </summary>
    Private Sub mnbThemeAnn_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbThemeAnn.Activate

        Current = ActiveMdiChild

        Current.themeAnnotation()

    End Sub

    Private Sub mnbStandard_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbStandard.Activate
        Current = ActiveMdiChild
        Current.standard()
    End Sub

    Private Sub mnbApagaText_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbApagaText.Activate
        Current = ActiveMdiChild
        Current.apaga()
    End Sub
    ''' <summary>
    ''' Opens the color dialog preset to the layer Symbol's current fill or outline color, following
    ''' the Fill/Outline toggle, and applies the picked color through mudarCor.
    ''' </summary>
    Private Sub btAllColors_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAllColors.Activate
        Current = ActiveMdiChild

        Dim indexMapa As Integer = Current.indice
        Dim indexTema As Integer = Current.TemaAtivo
        Dim teste As Color
        Dim y As Integer

        If btFill.Checked = True Then
            y = Convert.ToInt32(CType(CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Symbol, IMoSymbol).Color)
            ' FromOle reads the integer with red in the low byte, the same layout RGB produces, so
            ' a stored 255 opens the dialog on pure red.
            teste = ColorTranslator.FromOle(y)
            cd.Color = teste
        Else
            y = Convert.ToInt32(CType(CType(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, IMoMapLayer).Symbol, IMoSymbol).OutlineColor)
            teste = ColorTranslator.FromOle(y)
            cd.Color = teste
        End If
        If cd.ShowDialog() = DialogResult.OK Then
            ' The chosen color's R, G and B bytes go to mudarCor, which packs them again with RGB.
            mudarCor(cd.Color.R, cd.Color.G, cd.Color.B)
        End If


    End Sub

    ''' <summary>
    ''' Shows or hides the color palette toolbar by its current state, then updates the toolbar
    ''' menu.
    ''' </summary>
    Private Sub mnbColorT_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbColorT.Activate
        If toolbarPalleteColor.IsOpen Then
            toolbarPalleteColor.Hide()
        Else
            toolbarPalleteColor.Show()
        End If
        atualizaToolbarMenu()
    End Sub

    ''' <summary>
    ''' More palette buttons, each passing the values in its name to mudarCor.
    ''' </summary>
    Private Sub bt255_255_128_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt255_255_128.Activate
        mudarCor(255, 255, 128)
    End Sub

    Private Sub bt221_238_255_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt221_238_255.Activate
        mudarCor(221, 238, 255)
    End Sub

    Private Sub bt128_64_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt128_64_0.Activate
        mudarCor(128, 64, 0)
    End Sub

    Private Sub btO_191_0_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btO_191_0.Activate
        mudarCor(0, 191, 0)
    End Sub
    ''' <summary>
    ''' Exports the active theme to KML. The expGoogle constructor overload depends on the theme
    ''' type: NORMAL passes name, layer and type; QUERY adds RecordsQuery; TEMATICO adds
    ''' TipoTematico, and RANGE themes also TipoRange. DOT and unlisted types get msg(35) and stop.
    ''' </summary>
    Private Sub mnbExportGoogle_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExportGoogle.Activate
        Current = ActiveMdiChild
        Dim indexMapa As Integer = Current.indice
        Dim indexTema As Integer = Current.TemaAtivo
        Dim a As Integer
        Dim msgtxt As String
        Dim exporta As expGoogle
        Select Case mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia
            Case "NORMAL"
                exporta = New expGoogle(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia)
            Case "QUERY"
                exporta = New expGoogle(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).RecordsQuery)
            Case "TEMATICO"
                Select Case mdlGlobal.frmMapa(indexMapa).ptema(indexTema).TipoTematico
                    Case "UNIQUE"
                        exporta = New expGoogle(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).TipoTematico)
                    Case "RANGE"
                        exporta = New expGoogle(mdlGlobal.frmMapa(indexMapa).ptema(indexTema).NomeLegenda, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).pTema, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).Tipoprivilia, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).TipoTematico, mdlGlobal.frmMapa(indexMapa).ptema(indexTema).TipoRange)
                    Case "DOT"
                        MsgBox(msg(35))
                        Exit Sub
                End Select
            Case Else
                MsgBox(msg(35))
                Exit Sub
        End Select
        ' When testarTema returns False, a is read as a code from 1 to 3 that selects which
        ' warning is shown.
        If exporta.testarTema(a) Then
            exporta.createKml()
        Else
            Select Case a
                Case 1
                    msgtxt = msg(32)
                Case 2
                    msgtxt = msg(33)
                Case 3
                    msgtxt = msg(34)

            End Select
            ' Even after a failed check, pressing OK goes ahead with the export; Cancel stops it.
            If MsgBox(msgtxt, MsgBoxStyle.OkCancel, "EvtaRa") = vbOK Then
                exporta.createKml()

            End If
        End If


    End Sub
End Class
