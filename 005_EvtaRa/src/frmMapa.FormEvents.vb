' Handles the events of a map child window and keeps the main window's menus, toolbars and status
' bar in step with the map. Load sets up the symbols that AfterLayerDraw later uses to paint
' lines, rectangles, ellipses, texts, the measure line, the radius and the selection over the
' layers. RefreshScale copies the map extent into a scale bar and stores its representative
' fraction in dblScale. BeforeLayerDraw reads dblScale to show or hide each theme by its scale
' range. BeforeLayerDraw also saves the mouse pointer in cur, and AfterLayerDraw restores it.
' Redoview keeps up to ten past extents, and closing the window disposes per-theme figures and
' closes the data windows tied to its themes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmMapa
	Inherits System.Windows.Forms.Form

    Private Sub frmMapa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Printing from this map defaults to landscape pages.
        Me.PrintDocument1.DefaultPageSettings.Landscape = True

        ' Keeps the scale panel 5 pixels inside the bottom-right corner of the map control. For
        ' example, a map 600 high and a panel 40 high give a Top of 555.
        Me.PanelEscala.Top = Me.Map1.Height - Me.PanelEscala.Height - 5
        Me.PanelEscala.Left = Me.Map1.Width - Me.PanelEscala.Width - 5

        ' The symbols must exist before the first AfterLayerDraw paints shapes with them.
        setarsimbolos()

    End Sub
    ''' <summary>
    ''' Sets up each shape symbol used by AfterLayerDraw. symboll is for linha, symbolr for rect,
    ''' symbole for Elipse, symbolm for linham, symbolraio for Raio, symbolselec for selecao and
    ''' symbolponto for pontotexto. The two text symbols are created here and given a 10-point Arial
    ''' font.
    ''' </summary>
    Private Sub setarsimbolos()
        With symbolr
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moFillSymbol
            .Style = MapObjectsLT2.FillStyleConstants.moTransparentFill
            .OutlineColor = Convert.ToUInt32(16711680)
            .Size = 2
        End With

        With symbolselec
            .Color = Convert.ToUInt32(65280)
            .OutlineColor = Convert.ToUInt32(65280)
            .Size = 2
            .Style = 1
        End With
        With symbolraio
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moFillSymbol
            .Style = MapObjectsLT2.FillStyleConstants.moTransparentFill
            .Color = Convert.ToUInt32(255)
            .OutlineColor = Convert.ToUInt32(255)
            .Size = 2
        End With
        With symbolm
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moLineSymbol
            .Color = Convert.ToUInt32(255)
            .Size = 2
        End With
        With symbole
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moFillSymbol
            .Style = MapObjectsLT2.FillStyleConstants.moTransparentFill
            .OutlineColor = Convert.ToUInt32(16711680)
            .Size = 2
        End With
        With symboll
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moLineSymbol
            .Color = Convert.ToUInt32(16711680)
            .Size = 2
        End With

        With symbolponto
            .SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol
            .Style = MapObjectsLT2.MarkerStyleConstants.moCircleMarker
            .Color = Convert.ToUInt32(16711680)
            .Size = 5
        End With

        symbolClickAnn = New MapObjectsLT2.TextSymbol
        With symbolClickAnn
            Dim fontu As New stdole.StdFont
            fontu.Name = "Arial"
            fontu.Size = 10
            .Font = fontu
            .Height = 0
        End With

        symbolThemeAnn = New MapObjectsLT2.TextSymbol
        With symbolThemeAnn
            Dim font As New stdole.StdFont
            font.Name = "Arial"
            font.Size = 10
            .Font = font
            .Height = 0
        End With

    End Sub

    ''' <summary>
    ''' Refreshes both scale bars whenever the pointer enters the form, so the scale shown follows
    ''' any extent change made elsewhere.
    ''' </summary>
    Private Sub frmMapa_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        RefreshScale(Me.Escala, Me.Map1)

        RefreshScale(Me.Escala2, Me.Map1)

    End Sub

    ''' <summary>
    ''' For each layer index it disposes the theme's figures and closes every frmDados window whose
    ''' indiceTemaGeral matches the theme. It then asks the main form to rearrange the remaining
    ''' maps using this map's indice.
    ''' </summary>
    Private Sub frmMapa_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        Dim tema As Integer, conta As Integer
        Dim i As Integer
        Dim j As frmDados
        Dim arrRemover As New ArrayList
        conta = Map1.layers.Count

        While tema < conta
            ' FiguraEscala is disposed only when Figura is set, so the two are treated as a pair.
            If Not ptema(tema).Figura Is Nothing Then
                ptema(tema).Figura.Dispose()
                ptema(tema).FiguraEscala.Dispose()
            End If

            ' Each open data window is compared with the current theme, so a window is closed when
            ' it belongs to any theme of this map.
            For i = 0 To pDados.Count - 1
                j = pDados.Item(i)
                If Me.ptema(tema).indiceGeral = j.indiceTemaGeral Then
                    j.Close()
                End If
                j = Nothing
            Next
            tema = tema + 1
        End While
        frmPrincipal.rearranjarMapas(Me.indice)
    End Sub

    ''' <summary>
    ''' Another map's state is cleared through desativar before this one is marked active, and the
    ''' menus are then loaded from this map.
    ''' </summary>
    Private Sub frmMapa_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        desativar()
        ativo = True
        ativacao()

        RefreshScale(Me.Escala, Me.Map1)

        RefreshScale(Me.Escala2, Me.Map1)

    End Sub

    ''' <summary>
    ''' Copies this map's own menu check states onto the matching main-window items, then enables or
    ''' disables tools from contaconexao and the layer count. It also writes the radius, measure and
    ''' map-name status panels and refreshes the active-theme, undo/redo and extent menus.
    ''' </summary>
    Public Sub ativacao()

		frmPrincipal.mnbDataWindow.Enabled = True
		frmPrincipal.mnbCascade.Enabled = True
		frmPrincipal.mnbTileHorizon.Enabled = True
		frmPrincipal.mnbTileVertical.Enabled = True
		frmPrincipal.mnbWindowname.Enabled = True
		frmPrincipal.mnbClose.Enabled = True
        frmPrincipal.mnbAddImage.Enabled = True
        frmPrincipal.mnbLegend.Enabled = True
        frmPrincipal.mnbProperties.Enabled = True
		frmPrincipal.mnbLegend.Checked = mnLegend.Checked
		frmPrincipal.mnbScale.Checked = mnScale.Checked
		frmPrincipal.mnbInfo.Checked = mnInformation.Checked
		frmPrincipal.mnbPointer.Checked = mnPointer.Checked
		frmPrincipal.mnbZoombyclick.Checked = mnZoomByClick.Checked
		frmPrincipal.mnbZoomIn.Checked = mnZoomIn.Checked
		frmPrincipal.mnbZoomOut.Checked = mnZoomOut.Checked
		frmPrincipal.mnbMoveMap.Checked = mnMoveMap.Checked
		frmPrincipal.mnbMeasure.Checked = mnMeasure.Checked
		frmPrincipal.mnbRadius.Checked = mnRadius.Checked
		frmPrincipal.mnbText.Checked = mnText.Checked
		frmPrincipal.mnbCircle.Checked = mnCircle.Checked
		frmPrincipal.mnbRect.Checked = mnRect.Checked
		frmPrincipal.mnbLine.Checked = mnLine.Checked
        frmPrincipal.mnbPoint.Checked = mnPoint.Checked

        'condicao para habilitar ou desabilitar opções dos menus , mnbs , toolbars
        If contaconexao = 0 Then
            If Map1.layers.Count > 0 Then

                frmPrincipal.habilitar()
                habilitarClears()
                mnUndoViewCC.Enabled = True
                mnInformationCC.Enabled = True
                mnZoomInCC.Enabled = True
                mnZoomOutCC.Enabled = True
                mnMoveMapCC.Enabled = True
                mnFullExtentCC.Enabled = True
                mnScaleCC.Enabled = True
                mnZoomClickCC.Enabled = True
            Else

                frmPrincipal.desabilitar()
                desabilitarClears()
                mnUndoViewCC.Enabled = False
                mnInformationCC.Enabled = False
                mnZoomInCC.Enabled = False
                mnZoomOutCC.Enabled = False
                mnMoveMapCC.Enabled = False
                mnFullExtentCC.Enabled = False
                mnScaleCC.Enabled = False
                mnZoomClickCC.Enabled = False
                frmPrincipal.mnbAddLayer.Enabled = False
                frmPrincipal.mnbAddLabel.Enabled = False
                frmPrincipal.mnbAddQuery.Enabled = False
                frmPrincipal.mnbAddThematic.Enabled = False
                frmPrincipal.mnbManangerConection.Enabled = False

                mnAddLayerCC.Enabled = False
            End If
        Else
            If Me.Map1.layers.Count = 0 Then
                frmPrincipal.desabilitar()
                desabilitarClears()

                mnUndoViewCC.Enabled = False
                mnInformationCC.Enabled = False
                mnZoomInCC.Enabled = False
                mnZoomOutCC.Enabled = False
                mnMoveMapCC.Enabled = False
                mnFullExtentCC.Enabled = False
                mnScaleCC.Enabled = False
                mnZoomClickCC.Enabled = False
                frmPrincipal.mnbSaveWorkspace.Enabled = True
                frmPrincipal.mnbSaveWorkspaceAs.Enabled = True
                frmPrincipal.mnbAddLayer.Enabled = True
                frmPrincipal.mnbAddLabel.Enabled = True
                frmPrincipal.mnbAddQuery.Enabled = True
                frmPrincipal.mnbAddThematic.Enabled = True
                frmPrincipal.mnbManangerConection.Enabled = True

                mnAddLayerCC.Enabled = True
            Else
                frmPrincipal.habilitar()
                habilitarClears()

                mnUndoViewCC.Enabled = True
                mnInformationCC.Enabled = True
                mnZoomInCC.Enabled = True
                mnZoomOutCC.Enabled = True
                mnMoveMapCC.Enabled = True
                mnFullExtentCC.Enabled = True
                mnScaleCC.Enabled = True
                mnZoomClickCC.Enabled = True
                frmPrincipal.mnbAddLayer.Enabled = True
                frmPrincipal.mnbAddLabel.Enabled = True
                frmPrincipal.mnbAddQuery.Enabled = True
                frmPrincipal.mnbAddThematic.Enabled = True
                frmPrincipal.mnbManangerConection.Enabled = True

                mnAddLayerCC.Enabled = True
            End If
        End If


        'mostrando medidas
        If Raio Is Nothing Then
            frmPrincipal.StatusBarPanel5.Text = msg(1)
        Else
            Dim radius As Double
            ' Half the circle's height is multiplied by 110 and formatted "Fixed" with two
            ' decimals. For example, a Raio height of 0.5 gives 0.25, which is shown as 27.50 Km.
            radius = Raio.Height / 2
            medidaraio = VB.Format(radius * 110, "Fixed")
            frmPrincipal.StatusBarPanel5.Text = msg(2) & CStr(medidaraio) & " Km"
        End If

        frmPrincipal.StatusBarPanel5.ToolTipText = frmPrincipal.StatusBarPanel5.Text

        If linham Is Nothing Then
            frmPrincipal.StatusBarPanel3.Text = msg(3)
        Else
            Dim length As Double
            length = linham.Length
            ' The measured line length is scaled by 110 in the same way. For example, a length of
            ' 0.1 shows as 11.00 Km.
            Medida = VB.Format(length * 110, "Fixed")
            frmPrincipal.StatusBarPanel3.Text = msg(4) & CStr(Medida) & " Km"
        End If

        frmPrincipal.StatusBarPanel3.ToolTipText = frmPrincipal.StatusBarPanel3.Text

        frmPrincipal.sbpMapa.Text = msg(5) & Me.Text
        frmPrincipal.sbpMapa.ToolTipText = frmPrincipal.sbpMapa.Text

        ' A TemaAtivo of -1 means no theme is active, and the theme-specific items are disabled.
        If TemaAtivo > -1 Then
            habilitarActive()
        Else
            desabilitarActive()
        End If

        atualizaRedoUndo()
        atualizaMenuExtent()

    End Sub

	''' <summary>
	''' Only clears the legend check on the main window; the map's own mnLegend is left as it is.
	''' </summary>
	Public Sub muda()
		frmPrincipal.mnbLegend.Checked = False
	End Sub

    ''' <summary>
    ''' Finds the features of the active theme within distancia of ponto and shows the fields of the
    ''' first one found in a modal frmInfo list. IMAGEM and TEXTO themes are skipped, and so are
    ''' hidden themes. No dialog appears when nothing is found.
    ''' </summary>
    Private Sub buscaProjetaShapesTemas(ByVal ponto As MapObjectsLT2.Point, ByVal distancia As Double)
        Dim msg As String
        Dim recordset As MapObjectsLT2.Recordset
        Dim tabledesc As MapObjectsLT2.TableDesc
        Dim form As New frmInfo
        Dim i As Integer
        If ptema(TemaAtivo).Tipoprivilia <> "IMAGEM" And ptema(TemaAtivo).Tipoprivilia <> "TEXTO" Then
            If ptema(TemaAtivo).pTema.Visible Then
                recordset = ptema(TemaAtivo).pTema.SearchByDistance(ponto, distancia)
                If recordset.Count > 0 Then
                    recordset.MoveFirst()
                    ' For a QUERY theme, the field layout is taken from the RecordsQuery row whose
                    ' FeatureID matches the first hit. If no row matches, tabledesc stays Nothing
                    ' and no dialog is shown. The values themselves are always read from the
                    ' search result.
                    If ptema(TemaAtivo).Tipoprivilia = "QUERY" Then
                        Dim feature As Integer
                        feature = recordset.Fields.Item("FeatureID").Value
                        ptema(TemaAtivo).RecordsQuery.MoveFirst()
                        While Not ptema(TemaAtivo).RecordsQuery.EOF()
                            If (feature = ptema(TemaAtivo).RecordsQuery.Fields.Item("FeatureID").Value) Then
                                tabledesc = ptema(TemaAtivo).RecordsQuery.TableDesc
                                Exit While
                            End If
                            ptema(TemaAtivo).RecordsQuery.MoveNext()
                        End While
                    Else
                        tabledesc = recordset.TableDesc
                    End If

                    If Not (tabledesc Is Nothing) Then
                        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moHourglass
                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        msg = Me.ptema(Me.TemaAtivo).NomeLegenda
                        ' Row i of the new list gets field i's name and, as a sub-item, that
                        ' field's value. This relies on the list being empty when the form is
                        ' created, so that Items(i) is the row just added.
                        For i = 0 To tabledesc.FieldCount - 1
                            form.ListView1.Items.Add(tabledesc.FieldName(CShort(i)))
                            form.ListView1.Items(i).SubItems.Add(recordset.Fields(tabledesc.FieldName(CShort(i))).Value)
                        Next i

                        form.Text = form.Text & " (" & msg & ")"
                        strMapaAcao = "POINT"
                        form.ShowDialog()
                        form.Dispose()
                        ' The Tempo timer is started only after the dialog has been closed and
                        ' disposed.
                        Tempo.Start()

                    End If
                Else
                    ' se nenhum registro for encontrado
                End If
            Else
                ' se o tema não estiver vísivel
            End If
        Else
            'se o tema for image
        End If
    End Sub

    ''' <summary>
    ''' Pushes the current extent onto a stack of ten ZoomRedo slots counted by contazoomredo, then
    ''' refreshes the undo/redo menus.
    ''' </summary>
    Public Sub Redoview()
        ' When all ten slots are full, slots 1 to 9 move down one place, the oldest extent in slot
        ' 0 is dropped, and the current extent goes into slot 9. The count stays at 10. For
        ' example, extents A to J become B to J followed by the current one.
        If Me.contazoomredo = 10 Then
            Dim i As Integer = 0
            Dim y As Integer = 1
            While i < 9
                Me.ZoomRedo(i) = Me.ZoomRedo(y)
                i = i + 1
                y = y + 1
            End While

            Me.ZoomRedo(9) = Me.Map1.Extent
        Else
            ' The current extent is stored at the next free slot, and slots above it up to 9 are
            ' cleared so no later entries survive. For example, with a count of 3 the extent goes
            ' into slot 3, slots 4 to 9 become Nothing, and the count becomes 4.
            Me.ZoomRedo(Me.contazoomredo) = Me.Map1.Extent
            For y As Integer = Me.contazoomredo + 1 To 9
                Me.ZoomRedo(y) = Nothing
            Next y
            Me.contazoomredo = Me.contazoomredo + 1
        End If
        atualizaRedoUndo()
    End Sub

    ''' <summary>
    ''' Feeds the map's world extent and its on-screen rectangle to the scale bar, redraws it, and
    ''' stores the resulting representative fraction in dblScale for BeforeLayerDraw.
    ''' </summary>
    Public Sub RefreshScale(ByRef AEScaleBar As AxMOLTScaleBar.AxsbScaleBar, ByRef MOMap As AxMapObjectsLT2.AxMap)
        ' Errors are skipped statement by statement. For example, if there is no active MDI child,
        ' the Name check fails and the status update is skipped without stopping the method.
        On Error Resume Next

        'Declare local variables
        Dim AEXY As MOLTScaleBar.sbExtent
        Dim AEXY1 As MOLTScaleBar.sbExtent

        AEXY = AEScaleBar.MapExtent
        AEXY1 = AEScaleBar.PageExtent

        'Set the map extent
        AEXY.MinX = MOMap.Extent.Left
        AEXY.MinY = MOMap.Extent.Bottom
        AEXY.MaxX = MOMap.Extent.Right
        AEXY.MaxY = MOMap.Extent.Top

        'Set the Page extent
        AEXY1.MinX = VB6.PixelsToTwipsX(MOMap.Left) / VB6.TwipsPerPixelX()
        AEXY1.MinY = VB6.PixelsToTwipsY(MOMap.Top) / VB6.TwipsPerPixelY()
        AEXY1.MaxX = (VB6.PixelsToTwipsX(MOMap.Left) + VB6.PixelsToTwipsX(MOMap.Width)) / VB6.TwipsPerPixelX()
        AEXY1.MaxY = (VB6.PixelsToTwipsY(MOMap.Top) + VB6.PixelsToTwipsY(MOMap.Height)) / VB6.TwipsPerPixelY()

        'Redraw the ScaleBar
        AEScaleBar.CtlRefresh()
        dblScale = AEScaleBar.RFScale
        ' The scale is written to the status bar only while a map window is the active child. It
        ' is shown with thousands separators and no decimals.
        If Me.frmPrincipal.ActiveMdiChild.Name = "frmMapa" Then
            Me.frmPrincipal.StatusBarPanel2.Text = msg(6) & VB6.Format(AEScaleBar.RFScale, "###,###,###,###,###")
            Me.frmPrincipal.StatusBarPanel2.ToolTipText = Me.frmPrincipal.StatusBarPanel2.Text
        End If
    End Sub


    ''' <summary>
    ''' Runs once for each layer drawn. On every call it saves the current mouse pointer in cur for
    ''' AfterLayerDraw to restore, shows an hourglass, refreshes the scale bars, and counts the call
    ''' in drawning.
    ''' </summary>
    Private Sub Map1_BeforeLayerDraw(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT2._DMapEvents_BeforeLayerDrawEvent) Handles Map1.BeforeLayerDraw
        Dim tema As Integer
        Dim conta As Integer
        Dim escaladomenor As Double
        Dim escaladomaior As Double

        cur = Map1.MousePointer
        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moHourglass
        ' The scale bars are refreshed before the visibility test so that dblScale matches the
        ' extent about to be drawn.
        RefreshScale(Me.Escala, Me.Map1)
        RefreshScale(Me.Escala2, Me.Map1)
        tema = 0
        conta = Me.Map1.layers.Count


        ' The visibility pass runs once per redraw, on the event for the highest layer index.
        ' AfterLayerDraw in turn treats index 0 as the end of the redraw.
        If conta - 1 = eventArgs.index Then
            While tema < conta
                If Not ptema(tema).pTema Is Nothing Then
                    ' A theme is hidden if blnTema or blnTemaV is False. If blnTemaE is True, it
                    ' is shown only while dblScale lies within EscalaMin and EscalaMax inclusive;
                    ' otherwise it is shown. For example, with limits 1000 and 50000, a scale of
                    ' 25000 shows it and 60000 hides it.
                    If ptema(tema).blnTema = True Then
                        If ptema(tema).blnTemaV = True Then
                            If ptema(tema).blnTemaE = True Then
                                escaladomenor = ptema(tema).EscalaMin
                                escaladomaior = ptema(tema).EscalaMax
                                If dblScale >= ptema(tema).EscalaMin And dblScale <= ptema(tema).EscalaMax Then
                                    ptema(tema).pTema.visible = True
                                Else
                                    ptema(tema).pTema.visible = False
                                End If
                            Else
                                ptema(tema).pTema.visible = True
                            End If
                        Else
                            ptema(tema).pTema.visible = False
                        End If
                    Else
                        ptema(tema).pTema.visible = False
                    End If

                End If
                ' Image layers follow the same flag and scale-range rules as the vector theme of
                ' the same entry.
                If Not ptema(tema).pImagem Is Nothing Then
                    If ptema(tema).blnTema = True Then
                        If ptema(tema).blnTemaV = True Then
                            If ptema(tema).blnTemaE = True Then
                                If dblScale >= ptema(tema).EscalaMin And dblScale <= ptema(tema).EscalaMax Then
                                    ptema(tema).pImagem.visible = True
                                Else
                                    ptema(tema).pImagem.visible = False
                                End If
                            Else
                                ptema(tema).pImagem.visible = True
                            End If
                        Else
                            ptema(tema).pImagem.visible = False
                        End If
                    Else
                        ptema(tema).pImagem.visible = False
                    End If

                End If
                tema = tema + 1
            End While
        End If

        Me.drawning = Me.drawning + 1

    End Sub

    ''' <summary>
    ''' Puts back the mouse pointer saved in BeforeLayerDraw after each layer. Once layer 0 has been
    ''' drawn, it paints the user's graphics on top of all layers.
    ''' </summary>
    Private Sub Map1_AfterLayerDraw(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT2._DMapEvents_AfterLayerDrawEvent) Handles Map1.AfterLayerDraw
        Dim conta As Integer
        Dim i As Integer = 0
        Dim novoselect As Object
        conta = Me.Map1.layers.Count

        If eventArgs.index = 0 Then ' só desenha o último depois de desenhado todos layers

            i = 0
            ' Scans all 100 slots, drawing whatever each slot holds. A slot holds either a Texto
            ' annotation at Ponto with the string teto, or a textoponto annotation with its marker
            ' at pontotexto.
            While i < 100
                If Not linha(i) Is Nothing Then
                    Me.Map1.DrawShape(linha(i), symboll)
                End If
                If Not rect(i) Is Nothing Then
                    Dim minx As Double
                    minx = rect(i).Bottom
                    minx = rect(i).Top
                    Me.Map1.DrawShape(Me.rect(i), symbolr)
                End If
                If Not Elipse(i) Is Nothing Then
                    Me.Map1.DrawShape(Elipse(i), symbole)
                End If
                If Not Texto(i) Is Nothing Then
                    'texto e ponto são seguidos do contador, só um deles existe, o outro é nulo
                    Me.Map1.DrawText(teto(i), Ponto(i), Texto(i))
                End If
                If Not textoponto(i) Is Nothing Then
                    'texto e ponto são seguidos do contador, só um deles existe, o outro é nulo
                    Me.Map1.DrawText(textopontostring(i), pontotexto(i), textoponto(i))
                    Me.Map1.DrawShape(pontotexto(i), symbolponto)
                End If

                i = i + 1
            End While
            ' The measure line, the radius circle and the current selection are drawn after the
            ' numbered graphics, so they appear above them.
            If Not (linham Is Nothing) Then
                Me.Map1.DrawShape(linham, symbolm)
            End If
            If Not (Raio Is Nothing) Then
                Me.Map1.DrawShape(Raio, symbolraio)
            End If
            If Not (selecao Is Nothing) Then
                novoselect = selecao
                Me.Map1.DrawShape(novoselect, symbolselec)
            End If

            Dim j2 As Integer = 0
            Dim annteste As labelAnn

            ' Theme label annotations are drawn next, and the selected annotation annSelec is
            ' drawn last when it has a symbol.
            For j2 = 0 To arrayLabelAnn.Count - 1
                annteste = arrayLabelAnn.Item(j2)
                Me.Map1.DrawText(annteste.texto, annteste.ponto, annteste.symbol)
            Next

            If Not Me.annSelec.symbol Is Nothing Then
                Me.Map1.DrawText(annSelec.texto, annSelec.ponto, annSelec.symbol)
            End If
        End If

        Me.Map1.MousePointer = cur
    End Sub
    ''' <summary>
    ''' Shows the map coordinates under the pointer in the status bar. projx holds the map Y,
    ''' labelled LAT, and projy holds the map X, labelled LON. Each has three decimals.
    ''' </summary>
    Private Sub Map1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT2._DMapEvents_MouseMoveEvent) Handles Map1.MouseMoveEvent

        Dim x As Single = eventArgs.x
        Dim y As Single = eventArgs.y

        Dim projx As String
        Dim projy As String

        projx = VB6.Format("" & CStr(Map1.ToMapPoint(x, y).Y) & "", "#,##0.000")
        projy = VB6.Format("" & CStr(Map1.ToMapPoint(x, y).X) & "", "#,##0.000")


        ' The checks below read the formatted strings as numbers. A latitude outside -90 to 90, or
        ' a longitude outside -180 to 180, is shown as msg(24) instead of coordinates. For
        ' example, Y = -23.5 and X = -46.6 give "LAT: -23.500  LON: -46.600".
        If Me.frmPrincipal.ActiveMdiChild IsNot Nothing AndAlso Me.frmPrincipal.ActiveMdiChild.Name = "frmMapa" Then
            If projx > 90 Or projx < -90 Then
                Me.frmPrincipal.StatusBarPanel4.Text = msg(24) 'coloca que eh desconhecida
            Else
                If projy > 180 Or projy < -180 Then
                    Me.frmPrincipal.StatusBarPanel4.Text = msg(24) 'coloca que eh desconhecida
                Else
                    Me.frmPrincipal.StatusBarPanel4.Text = "LAT: " & projx & "  LON: " & projy
                End If

            End If


            Me.frmPrincipal.StatusBarPanel4.ToolTipText = Me.frmPrincipal.StatusBarPanel4.Text
        End If
    End Sub



    ''' <summary>
    ''' Keeps the legend inside the map after a resize, and moves its label to the same point.
    ''' </summary>
    Private Sub Map1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Map1.SizeChanged
        Dim maxleft As Integer
        Dim maxtop As Integer
        Dim p As Point

        maxleft = Map1.Width - Legenda1.Width
        maxtop = Map1.Height - Legenda1.Height
        p = Legenda1.Location

        ' The right and bottom limits are applied before the zero limits. If the legend is larger
        ' than the map, it ends up at 0 rather than at a negative position. For example, a map 400
        ' wide, a legend 150 wide and an X of 300 give an X of 250.
        If p.X > maxleft Then
            p.X = maxleft
        End If
        If p.Y > maxtop Then
            p.Y = maxtop
        End If
        If p.X < 0 Then
            p.X = 0
        End If
        If p.Y < 0 Then
            p.Y = 0
        End If
        Legenda1.Location = p
        LabelLegenda.Location = p
    End Sub


End Class
