' Handles mouse-down on the map control and acts according to the active tool held in strMapaAcao.
' Each click first commits and closes any open annotation edit panel and clears the highlighted
' annotation, then stores the pixel position in XY for later positioning of that panel. A right
' button click only consumes the MenuLegenda flag; every other button runs the tool branch, which
' changes the extent, starts a pan, identifies or zooms to features, measures distance or radius,
' stores drawn shapes and text in fixed 100-slot arrays, or adds and selects click annotations in
' arrayLabelAnn. Most branches that change the view or drawings set mdlGlobal.Arquivo.salvarsimnao
' and enable the Save Workspace menu so the workspace counts as modified.
Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

    Private Sub Map1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMapObjectsLT2._DMapEvents_MouseDownEvent) Handles Map1.MouseDownEvent
        ' The delete label being visible means an annotation edit panel is open from an earlier
        ' "APP" click; any new click closes it, and when the text box is shown its text is written
        ' back to the annotation at annIndice before the panel is hidden.
        If lbDel.Visible = True Then
            If txtTexto.Visible = True Then
                modificaAnn(annIndice, txtTexto.Text)
            End If
            lbDel.Visible = False
            txtTexto.Visible = False
            lbEdit.Visible = False
            ' annIndice returns to 0 once the panel closes, so the next "APP" selection has to set
            ' it again.
            annIndice = 0
        End If
        ' Dropping the symbol of annSelec removes the highlight copy of the previously selected
        ' annotation, so no highlight stays after the click.
        If Not annSelec.symbol Is Nothing Then
            annSelec.symbol = Nothing
        End If

        Activate()
        ' The raw pixel position is kept because the "APP" branch places the edit panel relative
        ' to it.
        XY.X = e.x
        XY.Y = e.y

        ' Button value 2 is the right button; when MenuLegenda is already False nothing else
        ' happens, otherwise the flag is reset, so a set flag is consumed by exactly one right
        ' click.
        If e.button = 2 Then
            If MenuLegenda = False Then
                Exit Sub
            End If
            MenuLegenda = False
        Else
            'MOUSEDOWN
            Select Case strMapaAcao
                Case "ZOOM IN"
                    Redoview()
                    Dim ExtRect As MapObjectsLT2.Rectangle
                    Dim pontoCentro As MapObjectsLT2.Point

                    ' TrackRectangle lets the user drag a box; a plain click returns a rectangle
                    ' of zero width and height.
                    ExtRect = Me.Map1.TrackRectangle
                    If Not ExtRect Is Nothing Then
                        'zoom in 2 x no centro da tela
                        If ExtRect.Width = 0 And ExtRect.Height = 0 Then
                            pontoCentro = ExtRect.Center
                            ExtRect.Right = pontoCentro.X + (Map1.Extent.Width / 4)
                            ExtRect.Left = pontoCentro.X - (Map1.Extent.Width / 4)
                            ExtRect.Top = pontoCentro.Y + (Map1.Extent.Height / 4)
                            ExtRect.Bottom = pontoCentro.Y - (Map1.Extent.Height / 4)
                        End If
                        Map1.Extent = ExtRect
                        ' Marking the workspace as changed and enabling the save menu happens only
                        ' when a rectangle came back.
                        mdlGlobal.Arquivo.salvarsimnao = True
                        frmPrincipal.mnbSaveWorkspace.Enabled = True
                    End If
                    'ZOOM OUT
                Case "ZOOM OUT"
                    Redoview()
                    Dim ExtRect As MapObjectsLT2.Rectangle
                    Dim ExtAtual, largura, altura As Object

                    ' Zoom out keeps the tracked rectangle and grows it on every side by the full
                    ' current width and height.
                    ExtRect = Me.Map1.TrackRectangle
                    ExtAtual = Map1.Extent
                    largura = Map1.Extent.Width
                    altura = Map1.Extent.Height

                    If Not ExtRect Is Nothing Then
                        ' Example with a current extent 10 wide and 8 high and a click at Left 2,
                        ' Top 5 (zero size): Left becomes -8, Right 12, Top 13, Bottom -3, so the
                        ' new extent is 20 by 16, twice the old size in each direction.
                        ExtAtual.Right = (ExtRect.Left + ExtRect.Width()) + largura
                        ExtAtual.Left = (ExtRect.Left()) - largura
                        ExtAtual.Top = (ExtRect.Top()) + altura
                        ExtAtual.Bottom = (ExtRect.Top() - ExtRect.Height()) - altura
                        Map1.Extent = ExtAtual
                        mdlGlobal.Arquivo.salvarsimnao = True
                        frmPrincipal.mnbSaveWorkspace.Enabled = True
                    End If
                    ExtAtual = Nothing

                Case "POINT"
                    Dim ExtRect As MapObjectsLT2.Rectangle
                    Dim ExtAtual, largura, altura As Object
                    ' The same expanded extent as zoom out is computed here, but it is never
                    ' assigned to Map1.Extent, so the visible map stays as it is.
                    ExtRect = Me.Map1.TrackRectangle
                    ExtAtual = Map1.Extent
                    largura = Map1.Extent.Width
                    altura = Map1.Extent.Height

                    If Not ExtRect Is Nothing Then
                        ExtAtual.Right = (ExtRect.Left + ExtRect.Width()) + largura
                        ExtAtual.Left = (ExtRect.Left()) - largura
                        ExtAtual.Top = (ExtRect.Top()) + altura
                        ExtAtual.Bottom = ExtRect.Top() + ExtRect.Height() - altura
                    End If
                    ExtAtual = Nothing

                Case "PAN"
                    Redoview()
                    ' The starting map point of the pan is stored in posInicialPan for use after
                    ' this event, and the pointer changes to the panning cursor.
                    posInicialPan = Map1.ToMapPoint((e.x), (e.y))
                    Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moPanning
                    '----- ZOOM ao CLICK
                Case "ZOOM CLICK"
                    ' TemaAtivo of -1 means no theme is active, and a warning message is shown
                    ' instead of searching.
                    If TemaAtivo > -1 Then
                        ' naopiscar is raised for the whole search and cleared again below on
                        ' every path through this branch.
                        naopiscar = True
                        Redoview()
                        Dim valorZCMin As MapObjectsLT2.Point
                        Dim valorZCMax As MapObjectsLT2.Point

                        ' The search tolerance is the map distance between the clicked pixel and
                        ' the pixel 2 right and 2 down, so it shrinks in map units as the user
                        ' zooms in and always covers about a 2-pixel diagonal on screen.
                        valorZCMin = Map1.ToMapPoint(((e.x)), ((e.y)))
                        valorZCMax = Map1.ToMapPoint(((e.x) + 2), ((e.y) + 2))
                        DISTANCIA_MAXIMA = valorZCMin.DistanceTo(valorZCMax)

                        Dim bus As MapObjectsLT2.Recordset
                        Dim resp As Integer
                        ' Not applies only to the first comparison, so this test passes for every
                        ' theme type except "IMAGEM".
                        If Not ptema(TemaAtivo).Tipo = "IMAGEM" Or ptema(TemaAtivo).Tipo = "TEXTO" Then
                            If ptema(TemaAtivo).pTema.Visible = True Then
                                ' SearchByDistance returns the features of the active layer within
                                ' the tolerance of the click; the empty filter string adds no
                                ' extra condition.
                                bus = ptema(TemaAtivo).pTema.SearchByDistance(valorZCMin, DISTANCIA_MAXIMA, "")

                                If bus.Count > 0 Then
                                    bus.MoveFirst()
                                    ' For query themes each hit is matched by FeatureID against
                                    ' RecordsQuery, and the extent is set for every match, so the
                                    ' last matching hit in recordset order decides the final view.
                                    If ptema(TemaAtivo).Tipoprivilia = "QUERY" Then
                                        Do While bus.EOF <> True
                                            resp = bus.Fields.Item("FeatureID").Value
                                            ptema(TemaAtivo).RecordsQuery.MoveFirst()
                                            ' RecordsQuery is rewound for every hit, so a search
                                            ' with n hits reads the query records up to n times.
                                            Do While ptema(TemaAtivo).RecordsQuery.EOF <> True
                                                If resp = ptema(TemaAtivo).RecordsQuery.Fields.Item("FeatureID").Value Then
                                                    shpzoom = ptema(TemaAtivo).RecordsQuery.Fields.Item("Shape").Value
                                                    Map1.Extent = shpzoom.Extent
                                                    Exit Do
                                                End If
                                                ptema(TemaAtivo).RecordsQuery.MoveNext()
                                            Loop
                                            bus.MoveNext()
                                        Loop
                                    Else
                                        ' For other themes only the first found feature is used:
                                        ' its shape's extent becomes the map extent.
                                        shpzoom = bus.Fields.Item("Shape").Value
                                        Map1.Extent = shpzoom.Extent
                                    End If
                                    naopiscar = False
                                    mdlGlobal.Arquivo.salvarsimnao = True
                                    frmPrincipal.mnbSaveWorkspace.Enabled = True

                                End If
                            End If
                        End If


                        naopiscar = False
                    Else
                        MsgBox(msg(7), MsgBoxStyle.Exclamation)
                    End If

                Case "INFO"
                    If TemaAtivo > -1 Then
                        Dim valorZCMin As MapObjectsLT2.Point
                        Dim valorZCMax As MapObjectsLT2.Point

                        valorZCMin = Map1.ToMapPoint((e.x), (e.y))
                        valorZCMax = Map1.ToMapPoint(((e.x) + 2), ((e.y) + 2))
                        DISTANCIA_MAXIMA = valorZCMin.DistanceTo(valorZCMax)

                        buscaProjetaShapesTemas(valorZCMin, DISTANCIA_MAXIMA)
                        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moIdentify
                        Me.Cursor = Cursors.Default
                    Else
                        MsgBox(msg(8), MsgBoxStyle.Exclamation)
                    End If

                    'MEDIR DISTANCIA
                Case "TRACK"
                    Dim leng As Double
                    ' The user draws a line; its length in map units is multiplied by 110 and
                    ' shown with two decimals from the "Fixed" format, so a length of 0.5 becomes
                    ' "55.00 Km" in the status bar.
                    linham = Me.Map1.TrackLine
                    leng = linham.Length
                    medida = Format(leng * 110, "Fixed")
                    frmPrincipal.StatusBarPanel3.Text = msg(9) & medida & " Km"
                    frmPrincipal.StatusBarPanel3.ToolTipText = frmPrincipal.StatusBarPanel3.Text
                    Call habilitarClears()
                    Map1.CtlRefresh()
                    mdlGlobal.Arquivo.salvarsimnao = True
                    frmPrincipal.mnbSaveWorkspace.Enabled = True

                    'DESENHAR RETANGULO
                Case "RECTANGLE"
                    ' Each drawing kind has its own counter and 100-slot array; once a counter
                    ' reaches 100 new shapes are refused with a message, and nothing here lowers
                    ' the counter.
                    If controler < 100 Then
                        rect(controler) = Map1.TrackRectangle
                        controler = controler + 1
                        ' Layer 0 is redrawn so the stored shapes show at once.
                        Map1.RefreshLayer(0)
                        Call habilitarClears()
                        mdlGlobal.Arquivo.salvarsimnao = True
                        frmPrincipal.mnbSaveWorkspace.Enabled = True
                    Else
                        MsgBox(msg(10))
                    End If

                    'DESENHAR ELIPSE
                Case "ELIPSE"
                    ' TrackCircle returns the circle the user drags; it is stored in the next free
                    ' Elipse slot.
                    If controlee < 100 Then
                        Elipse(controlee) = Map1.TrackCircle
                        controlee = controlee + 1
                        Map1.RefreshLayer(0)
                        Call habilitarClears()
                        mdlGlobal.Arquivo.salvarsimnao = True
                        frmPrincipal.mnbSaveWorkspace.Enabled = True
                    Else
                        MsgBox(msg(11))
                    End If

                    'DESENHAR LINHAS
                Case "LINE"
                    ' Lines are stored the same way as rectangles, using their own counter
                    ' controlel.
                    If controlel < 100 Then
                        linha(controlel) = Map1.TrackLine
                        controlel = controlel + 1
                        Map1.RefreshLayer(0)
                        Call habilitarClears()
                        mdlGlobal.Arquivo.salvarsimnao = True
                        frmPrincipal.mnbSaveWorkspace.Enabled = True
                    Else
                        MsgBox(msg(12))
                    End If

                    'DESENHAR TEXTO
                Case "TEXT"
                    If controlet < 100 Then
                        ' The point is stored before the dialog opens; if the dialog is cancelled
                        ' the counter does not advance, so the next text placement overwrites this
                        ' slot.
                        Ponto(controlet) = Map1.ToMapPoint((e.x), (e.y))
                        Dim novo As New frmTexto
                        novo.ShowDialog()
                        If novo.ok = True Then
                            ' A new font object is built for each text so the size chosen in the
                            ' dialog applies only to this text.
                            Dim Font As New stdole.StdFont
                            Font.Name() = "Arial"
                            Font.Size() = novo.sizetext
                            Texto(controlet) = New MapObjectsLT2.TextSymbol
                            Texto(controlet).Font = Font
                            ' RGB packs the three dialog color components into one integer,
                            ' converted to the unsigned type the symbol's Color expects.
                            Texto(controlet).Color = Convert.ToUInt32(RGB(novo.r, novo.g, novo.b))
                            Texto(controlet).Height = 0
                            ' Free text sits above its point through bottom alignment, unlike
                            ' marks below, which are centred on the baseline.
                            Texto(controlet).VerticalAlignment = MapObjectsLT2.AlignmentConstants.moAlignBottom
                            ' The string is kept in teto at the same index as its symbol in Texto
                            ' and its point in Ponto, so the three arrays stay aligned by
                            ' controlet.
                            teto(controlet) = novo.texto
                            controlet = controlet + 1
                            Map1.RefreshLayer(0)
                            Call habilitarClears()
                            mdlGlobal.Arquivo.salvarsimnao = True
                            frmPrincipal.mnbSaveWorkspace.Enabled = True
                        End If
                    Else
                        MsgBox(msg(13))
                    End If

                    'MEDIR RAIO
                Case "RAIO"
                    Dim raioMedido As Double
                    Raio = Me.Map1.TrackCircle
                    ' Height of the tracked circle's bounding rectangle is its diameter, so half
                    ' of it is the radius: a height of 0.2 gives 0.1, shown as "11.00 Km" after
                    ' scaling by 110.
                    raioMedido = (Raio.Height / 2)
                    medidaraio = Format(raioMedido * 110, "Fixed")
                    frmPrincipal.StatusBarPanel5.Text = msg(14) & medidaraio & " Km"
                    frmPrincipal.StatusBarPanel5.ToolTipText = frmPrincipal.StatusBarPanel5.Text
                    Call habilitarClears()
                    Map1.CtlRefresh()
                    mdlGlobal.Arquivo.salvarsimnao = True
                    frmPrincipal.mnbSaveWorkspace.Enabled = True

                    'Colocar Marca
                Case "MARCA"
                    If controlep < 100 Then
                        ' Marks use their own arrays, pontotexto, textoponto and textopontostring,
                        ' aligned by controlep, and are capped at 100 like the other drawings.
                        pontotexto(controlep) = Map1.ToMapPoint((e.x), (e.y))
                        Dim novo As New frmTexto
                        novo.Text = msg(15)
                        novo.ShowDialog()
                        If novo.ok = True Then
                            Dim Font As New stdole.StdFont
                            Font.Name() = "Verdana"
                            ' The second Name assignment is the one that takes effect, so marks
                            ' use Arial like free text.
                            Font.Name() = "Arial"
                            Font.Size() = novo.sizetext
                            textoponto(controlep) = New MapObjectsLT2.TextSymbol
                            textoponto(controlep).Font = Font
                            textoponto(controlep).Color = Convert.ToUInt32(RGB(novo.r, novo.g, novo.b))
                            textoponto(controlep).Height = 0
                            textoponto(controlep).VerticalAlignment = MapObjectsLT2.AlignmentConstants.moAlignBaseline
                            textoponto(controlep).HorizontalAlignment = MapObjectsLT2.AlignmentConstants.moAlignCenter
                            textopontostring(controlep) = novo.texto
                            controlep = controlep + 1
                            Map1.RefreshLayer(0)
                            Call habilitarClears()
                            mdlGlobal.Arquivo.salvarsimnao = True
                            frmPrincipal.mnbSaveWorkspace.Enabled = True
                        End If
                    Else
                        MsgBox(msg(16))
                    End If

                Case "CLICK ANN"
                    If TemaAtivo > -1 Then
                        ' The field to label with and the text height are read from the main
                        ' form's combo boxes at click time, so changing them affects only later
                        ' annotations.
                        CampoSelecionado = frmPrincipal.cbCampoItem.ControlText
                        symbolClickAnn.Height = frmPrincipal.cbTamanho.ControlText
                        Dim valorZCMin As MapObjectsLT2.Point
                        Dim valorZCMax As MapObjectsLT2.Point

                        valorZCMin = Map1.ToMapPoint((e.x), (e.y))
                        valorZCMax = Map1.ToMapPoint(((e.x) + 2), ((e.y) + 2))
                        ' Same 2-pixel tolerance as the zoom-to-feature branch.
                        DISTANCIA_MAXIMA = valorZCMin.DistanceTo(valorZCMax)

                        If Not ptema(TemaAtivo).Tipo = "IMAGEM" Or ptema(TemaAtivo).Tipo = "TEXTO" Then
                            If ptema(TemaAtivo).pTema.Visible = True Then
                                Dim bus As MapObjectsLT2.Recordset
                                Dim resp As Integer

                                bus = ptema(TemaAtivo).pTema.SearchByDistance(valorZCMin, DISTANCIA_MAXIMA, "")

                                If bus.Count > 0 Then
                                    bus.MoveFirst()
                                    If ptema(TemaAtivo).Tipoprivilia = "QUERY" Then
                                        Dim annIndividual As labelAnn
                                        Do While bus.EOF <> True
                                            resp = bus.Fields.Item("FeatureID").Value
                                            ptema(TemaAtivo).RecordsQuery.MoveFirst()
                                            Do While ptema(TemaAtivo).RecordsQuery.EOF <> True
                                                If resp = ptema(TemaAtivo).RecordsQuery.Fields.Item("FeatureID").Value Then
                                                    shpzoom = ptema(TemaAtivo).RecordsQuery.Fields.Item("Shape").Value
                                                    annIndividual.texto = ptema(TemaAtivo).RecordsQuery.Fields.Item(CampoSelecionado).ValueAsString
                                                    ' When shapeType is 21 the shape itself is used as
                                                    ' the label position; any other shape is labelled at
                                                    ' the centre of its extent.
                                                    If shpzoom.shapeType = 21 Then
                                                        annIndividual.ponto = shpzoom
                                                    Else
                                                        annIndividual.ponto = shpzoom.Extent.Center
                                                    End If

                                                    ' Each label gets its own TextSymbol with the
                                                    ' template's current settings copied one property at
                                                    ' a time, rather than holding symbolClickAnn itself.
                                                    annIndividual.symbol = New MapObjectsLT2.TextSymbol
                                                    annIndividual.symbol.Color = symbolClickAnn.Color
                                                    annIndividual.symbol.Fitted = symbolClickAnn.Fitted
                                                    annIndividual.symbol.Font = symbolClickAnn.Font
                                                    annIndividual.symbol.Height = symbolClickAnn.Height
                                                    annIndividual.symbol.HorizontalAlignment() = symbolClickAnn.HorizontalAlignment
                                                    annIndividual.symbol.Rotation = symbolClickAnn.Rotation
                                                    annIndividual.symbol.VerticalAlignment = symbolClickAnn.VerticalAlignment

                                                    ' One label is added for every search hit that has a
                                                    ' matching FeatureID in RecordsQuery, so a click
                                                    ' near several features can add several labels.
                                                    arrayLabelAnn.Add(annIndividual)
                                                    ' The variable is reset after each add so the next
                                                    ' match starts from fresh values.
                                                    annIndividual = New labelAnn
                                                    Exit Do
                                                End If
                                                ptema(TemaAtivo).RecordsQuery.MoveNext()
                                            Loop
                                            bus.MoveNext()
                                        Loop
                                    Else
                                        Dim annIndividual As labelAnn
                                        ' For other themes only the first found feature is
                                        ' labelled, using the selected field read straight from
                                        ' the search result.
                                        shpzoom = bus.Fields.Item("Shape").Value
                                        Dim campoAnn As String
                                        campoAnn = bus.Fields.Item(CampoSelecionado).ValueAsString

                                        annIndividual.texto = campoAnn
                                        If shpzoom.shapeType = 21 Then
                                            annIndividual.ponto = shpzoom
                                        Else
                                            annIndividual.ponto = shpzoom.Extent.Center
                                        End If

                                        annIndividual.symbol = New MapObjectsLT2.TextSymbol
                                        annIndividual.symbol.Color = symbolClickAnn.Color
                                        annIndividual.symbol.Fitted = symbolClickAnn.Fitted
                                        annIndividual.symbol.Font = symbolClickAnn.Font
                                        annIndividual.symbol.Height = symbolClickAnn.Height
                                        annIndividual.symbol.HorizontalAlignment() = symbolClickAnn.HorizontalAlignment
                                        annIndividual.symbol.Rotation = symbolClickAnn.Rotation
                                        annIndividual.symbol.VerticalAlignment = symbolClickAnn.VerticalAlignment
                                        arrayLabelAnn.Add(annIndividual)
                                        annIndividual = New labelAnn
                                    End If
                                    ' addAnn is set and layer 0 redrawn so the new labels appear;
                                    ' this runs only when the search found something.
                                    addAnn = True
                                    Map1.RefreshLayer(0)
                                    mdlGlobal.Arquivo.salvarsimnao = True
                                    frmPrincipal.mnbSaveWorkspace.Enabled = True

                                End If
                            End If
                        End If
                    Else
                        MsgBox(msg(7), MsgBoxStyle.Exclamation)
                    End If

                Case "APP"
                    Dim valorZCMin As MapObjectsLT2.Point
                    Dim valorZCMax As MapObjectsLT2.Point

                    valorZCMin = Map1.ToMapPoint((e.x), (e.y))
                    ' Selecting an annotation uses a wider tolerance, the map distance across a
                    ' 4-pixel diagonal, measured to each label's stored point.
                    valorZCMax = Map1.ToMapPoint(((e.x) + 4), ((e.y) + 4))
                    DISTANCIA_MAXIMA = valorZCMin.DistanceTo(valorZCMax)
                    Dim d1 As Double

                    Dim i As Integer
                    Dim ann As labelAnn
                    ' Every label within the tolerance overwrites annSelec and annIndice, so when
                    ' several are close the one latest in arrayLabelAnn stays selected.
                    For i = 0 To arrayLabelAnn.Count - 1
                        ann = arrayLabelAnn(i)

                        d1 = valorZCMin.DistanceTo(ann.ponto)
                        If DISTANCIA_MAXIMA >= d1 Then
                            ' annSelec is a separate copy with a new symbol, so recoloring it for
                            ' the highlight leaves the stored label unchanged.
                            annSelec.symbol = New MapObjectsLT2.TextSymbol
                            annSelec.symbol.Font = ann.symbol.Font
                            annSelec.texto = ann.texto
                            annSelec.ponto = ann.ponto

                            annSelec.symbol.Color = Convert.ToUInt32(12639424)
                            annIndice = i

                            ' The edit panel is placed from the saved click position: for a click
                            ' at (300, 200) the delete label sits at Left 209, Top 191, the edit
                            ' label at Left 233, and the text box at Left 263, Top 194.
                            lbDel.Top = XY.Y - 9
                            lbDel.Left = XY.X - 91
                            lbEdit.Top = lbDel.Top
                            lbEdit.Left = lbDel.Left + 24
                            txtTexto.Top = lbDel.Top + 3
                            txtTexto.Left = lbDel.Left + 54
                            lbDel.Visible = True
                            lbEdit.Visible = True
                            ' The text box is filled with the current label text; the next
                            ' mouse-down writes it back through modificaAnn at the top of this
                            ' handler.
                            txtTexto.Text = ann.texto

                            addAnn = True
                            Map1.RefreshLayer(0)
                        End If

                    Next

            End Select
        End If
    End Sub

End Class
