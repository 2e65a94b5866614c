Option Strict Off
Option Explicit On

''' <summary>
''' The legend of a map window. ListView1 lists the map's themes in drawing order, top layer
''' first: row i holds ptema(count - 1 - i) and Map1 layer i. Selecting a row makes that theme the
''' map's active theme; the check box shows or hides it. The menu adds and removes layers.
''' </summary>
Public Class Legenda
    Public indice As Integer
    ''' <summary>
    ''' True on the copy shown while dragging: it shows the rows but never changes the map.
    ''' </summary>
    Public vindoarrastar As Boolean
    ''' <summary>
    ''' True while rows or check boxes are set from code, so the list events change nothing.
    ''' </summary>
    Public vimdoiniciar As Boolean
    Public msg(2) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        iniciaMensagens()
        traduz()
    End Sub

    Private Function mapaAtual() As frmMapa
        Return CType(Me.FindForm(), frmMapa)
    End Function

    ''' <summary>
    ''' Rebuilds the rows from the map's themes and selects the active theme again.
    ''' </summary>
    Public Sub iniciar2()
        Dim mapa As frmMapa = mapaAtual()
        If mapa Is Nothing Then Exit Sub
        Dim anterior As Boolean = vimdoiniciar
        vimdoiniciar = True
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        ImageList1.Images.Clear()
        Dim n As Integer = mapa.Map1.Layers.Count
        Dim i As Integer
        For i = 0 To n - 1
            With mapa.ptema(n - 1 - i)
                Dim item As New ListViewItem(.NomeLegenda)
                Dim figura As Bitmap = .Figura
                If .blnTemaE Then figura = .FiguraEscala
                If Not figura Is Nothing Then
                    ImageList1.Images.Add(figura)
                    item.ImageIndex = ImageList1.Images.Count - 1
                End If
                item.Checked = .blnTema
                ListView1.Items.Add(item)
            End With
        Next
        If mapa.TemaAtivo > -1 And mapa.TemaAtivo < n Then
            ListView1.Items(n - 1 - mapa.TemaAtivo).Selected = True
            If Not vindoarrastar Then mapa.IndiceLegendaAtivo = n - 1 - mapa.TemaAtivo
        End If
        ListView1.EndUpdate()
        vimdoiniciar = anterior
    End Sub

    ''' <summary>
    ''' Clears the selection without touching the map's active theme.
    ''' </summary>
    Public Sub desativa()
        Dim anterior As Boolean = vimdoiniciar
        vimdoiniciar = True
        ListView1.SelectedItems.Clear()
        vimdoiniciar = anterior
    End Sub

    ''' <summary>
    ''' Starts editing the name of the active theme's row; AfterLabelEdit stores the new name.
    ''' </summary>
    Public Sub rename()
        Dim mapa As frmMapa = mapaAtual()
        If mapa.IndiceLegendaAtivo < 0 Or mapa.IndiceLegendaAtivo >= ListView1.Items.Count Then Exit Sub
        ListView1.LabelEdit = True
        ListView1.Items(mapa.IndiceLegendaAtivo).BeginEdit()
    End Sub

    Private Sub ListView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        ListView1.LabelEdit = False
        If e.Label Is Nothing OrElse e.Label.Trim() = "" Then
            e.CancelEdit = True
            Exit Sub
        End If
        Dim mapa As frmMapa = mapaAtual()
        mapa.ptema(ListView1.Items.Count - 1 - e.Item).NomeLegenda = e.Label
        mapa.refrescastatus()
        mdlGlobal.Arquivo.salvarsimnao = True
        mapa.habilitaSalvar()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If vimdoiniciar Or vindoarrastar Then Exit Sub
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        Dim mapa As frmMapa = mapaAtual()
        Dim linha As Integer = ListView1.SelectedIndices(0)
        mapa.IndiceLegendaAtivo = linha
        mapa.TemaAtivo = ListView1.Items.Count - 1 - linha
        mapa.checarActive()
        mapa.refrescastatus()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If vimdoiniciar Or vindoarrastar Then Exit Sub
        Dim mapa As frmMapa = mapaAtual()
        mapa.ptema(ListView1.Items.Count - 1 - e.Item.Index).blnTema = e.Item.Checked
        mapa.checarActive()
        mapa.Map1.CtlRefresh()
        mdlGlobal.Arquivo.salvarsimnao = True
        mapa.habilitaSalvar()
    End Sub

    ''' <summary>
    ''' While the legend's menu is open, MenuLegenda keeps the map from opening its own menu.
    ''' </summary>
    Private Sub cmLegenda_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmLegenda.Popup
        Dim mapa As frmMapa = mapaAtual()
        mapa.MenuLegenda = True
        mnaddlayer.Enabled = contaconexao > 0
        mnAddQuery.Enabled = contaconexao > 0
        mnAddLabel.Enabled = contaconexao > 0
        mnAddThematic.Enabled = contaconexao > 0
        mnremovelayer.Enabled = mapa.TemaAtivo > -1
        mnStat.Enabled = mapa.TemaAtivo > -1 AndAlso mapa.ptema(mapa.TemaAtivo).Tipo <> "IMAGEM"
    End Sub

    Private Sub cmLegenda_Collapse(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmLegenda.Collapse
        mapaAtual().MenuLegenda = False
    End Sub

    Public Sub mnaddlayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnaddlayer.Click
        Dim mapa As frmMapa = mapaAtual()
        Dim sel As New frmConexoes()
        sel.indice = mapa.indice
        sel.ShowDialog()
        If sel.ok Then
            If sel.duplo Then
                numeroConexao = sel.ListBoxFolders.SelectedIndex
                path = sel.arquivo
                addlayer()
            Else
                Dim cont As Integer
                For cont = 0 To sel.listinha.Length - 1
                    numeroConexao = sel.ListBoxFolders.SelectedIndex
                    path = sel.listinha(cont)
                    addlayer()
                Next
            End If
            concluir(mapa)
        End If
    End Sub

    ''' <summary>
    ''' Adds the shapefile in path, from connection numeroConexao, as a plain layer on top.
    ''' </summary>
    Public Sub addlayer()
        Dim arquivo As String = path
        If Not prepararTema(arquivo, System.IO.Path.GetFileNameWithoutExtension(arquivo), "NORMAL") OrElse Not mdlGlobal.Arquivo.addVetorial() Then
            MsgBox(msg(2) & arquivo, MsgBoxStyle.Critical, msg(0))
        End If
    End Sub

    ''' <summary>
    ''' Asks for an image file and adds it on top as an image layer.
    ''' </summary>
    Public Sub addimage()
        Dim dlg As New OpenFileDialog
        dlg.Title = mnAddImage.Text
        dlg.Filter = "Images|*.bmp;*.jpg;*.jpeg;*.tif;*.tiff;*.gif;*.png"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim t As New Arquivo.Tema
        t.Mapa_Indice = mapaAtual().indice
        t.File_Path = dlg.FileName
        t.Nome_Legenda = System.IO.Path.GetFileNameWithoutExtension(dlg.FileName)
        t.tipo = "IMAGEM"
        t.TipoPrivilia = "IMAGEM"
        t.blnTema = True
        t.blnTemaV = True
        t.EscalaMin = 1
        t.EscalaMax = 250000000
        t.Ativo = True
        mdlGlobal.Arquivo.TemaCorrente = t
        If Not mdlGlobal.Arquivo.addRaster() Then
            MsgBox(msg(2) & dlg.FileName, MsgBoxStyle.Critical, msg(0))
        End If
    End Sub

    Public Sub mnAddImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddImage.Click
        addimage()
        concluir(mapaAtual())
    End Sub

    Public Sub mnremovelayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnremovelayer.Click
        Dim mapa As frmMapa = mapaAtual()
        If mapa.TemaAtivo < 0 Then Exit Sub
        If MsgBox(msg(1) & mapa.ptema(mapa.TemaAtivo).NomeLegenda & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, msg(0)) <> MsgBoxResult.Yes Then Exit Sub
        Dim n As Integer = mapa.Map1.Layers.Count
        mapa.Map1.Layers.Remove(CShort(n - 1 - mapa.TemaAtivo))
        Dim k As Integer
        For k = mapa.TemaAtivo To n - 2
            mapa.ptema(k) = mapa.ptema(k + 1)
        Next
        mapa.ptema(n - 1) = New frmMapa.Tema
        mapa.TemaAtivo = -1
        mapa.IndiceLegendaAtivo = -1
        concluir(mapa)
        mapa.refrescastatus()
    End Sub

    ''' <summary>
    ''' Adds the features of one layer that match an expression, built in frmFilter.
    ''' </summary>
    Public Sub mnAddQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddQuery.Click
        Dim mapa As frmMapa = mapaAtual()
        Dim frm As New frmFilter
        frm.indice = mapa.indice
        frm.ShowDialog()
        If frm.ok Then
            numeroConexao = frm.ComboBoxConection.SelectedIndex
            If Not prepararTema(frm.ArquivoSelecionado, frm.QueryName, "QUERY") Then
                MsgBox(msg(2) & frm.ArquivoSelecionado, MsgBoxStyle.Critical, msg(0))
                Exit Sub
            End If
            mdlGlobal.Arquivo.TemaCorrente.StringQuery = frm.FraseSQL
            If mdlGlobal.Arquivo.addVetorial() Then concluir(mapa)
        End If
    End Sub

    ''' <summary>
    ''' Adds a layer drawn only as text labels of one field, set up in frmLabel.
    ''' </summary>
    Public Sub mnAddLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddLabel.Click
        Dim mapa As frmMapa = mapaAtual()
        Dim frm As New frmLabel
        frm.indice = mapa.indice
        frm.ShowDialog()
        If frm.ok Then
            numeroConexao = frm.ComboBoxConection.SelectedIndex
            If Not prepararTema(frm.ArquivoSelecionado, frm.LabelsName, "TEXTO") Then
                MsgBox(msg(2) & frm.ArquivoSelecionado, MsgBoxStyle.Critical, msg(0))
                Exit Sub
            End If
            Dim l As New Arquivo.LabelRender
            With frm.labels
                l.Field = .Field
                l.Allow = .AllowDuplicates
                l.Flip = .Flip
                l.Splined = .SplinedText
                l.Color = .Symbol(0).Color
                l.Height = .Symbol(0).Height
                l.Rotation = .Symbol(0).Rotation
                l.Horizontal = .Symbol(0).HorizontalAlignment
                l.Vertical = .Symbol(0).VerticalAlignment
            End With
            l.Fonte = frm.foonte.Name
            l.Size = frm.foonte.Size
            l.Bold = frm.foonte.Bold
            l.Italic = frm.foonte.Italic
            l.Underline = frm.foonte.Underline
            l.Strike = frm.foonte.Strikeout
            mdlGlobal.Arquivo.LabelRenderCorrente = l
            If mdlGlobal.Arquivo.addVetorial() Then concluir(mapa)
        End If
    End Sub

    ''' <summary>
    ''' Adds a layer drawn by unique values, class breaks or dot density of one field, as chosen in
    ''' frmTematico. The layer is added plain and then given its renderer, inside a GroupRenderer
    ''' as the workspace reader builds it.
    ''' </summary>
    Public Sub mnAddThematic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddThematic.Click
        Dim mapa As frmMapa = mapaAtual()
        Dim frm As New frmTematico
        frm.indice = mapa.indice
        frm.ShowDialog()
        If Not frm.ok Then Exit Sub
        numeroConexao = frm.ComboBoxConection.SelectedIndex
        If Not prepararTema(frm.ArquivoSelecionado, frm.ThematicName, "NORMAL") OrElse Not mdlGlobal.Arquivo.addVetorial() Then
            MsgBox(msg(2) & frm.ArquivoSelecionado, MsgBoxStyle.Critical, msg(0))
            Exit Sub
        End If
        Dim grupo As New MapObjectsLT2.GroupRenderer
        With mapa.ptema(mapa.Map1.Layers.Count - 1)
            .Tipoprivilia = "TEMATICO"
            .TipoTematico = frm.Tipo
            .CampoTematico = frm.CampoSelecionado
            Select Case frm.Tipo
                Case "UNIQUE"
                    Dim valores As New MapObjectsLT2.Strings
                    Dim rs As MapObjectsLT2.Recordset = .pTema.Records
                    Do While Not rs.EOF
                        valores.Add(rs.Fields(frm.CampoSelecionado).ValueAsString)
                        rs.MoveNext()
                    Loop
                    Dim vm As New MapObjectsLT2.ValueMapRenderer
                    vm.SymbolType = .pTema.Symbol.SymbolType
                    vm.Field = frm.CampoSelecionado
                    vm.ValueCount = valores.Count
                    Dim k As Integer
                    For k = 0 To valores.Count - 1
                        vm.Value(k) = valores.Item(k)
                        ' Each value gets its own hue, spread around the colour wheel.
                        Dim cor As Color = corDoMatiz(k * 360.0 / valores.Count)
                        vm.Symbol(k).Color = Convert.ToUInt32(RGB(cor.R, cor.G, cor.B))
                    Next
                    grupo.Add(vm)
                Case "RANGE"
                    ' Quantiles (classes of near-equal record counts) or equal intervals between the
                    ' field's minimum and maximum, as chosen in the form, coloured from the start
                    ' colour to the end colour; point symbols grow from the start to the end size.
                    .TipoRange = IIf(frm.cbClassification.Text = CStr(frm.cbClassification.Items(1)), "EQUAL", "QUANTILE")
                    .nudMax = 100
                    Dim stat As MapObjectsLT2.Statistics = .pTema.Records.CalculateStatistics(frm.CampoSelecionado)
                    Dim ordem As MapObjectsLT2.Recordset = .pTema.SearchExpression("FeatureID > -1 order by " & frm.CampoSelecionado)
                    Dim valores As New List(Of Double)
                    Do While Not ordem.EOF
                        valores.Add(ordem.Fields(frm.CampoSelecionado).Value)
                        ordem.MoveNext()
                    Loop
                    Dim cb As MapObjectsLT2.ClassBreaksRenderer = frm.range
                    cb.SymbolType = .pTema.Symbol.SymbolType
                    Dim k As Integer
                    For k = 0 To cb.BreakCount - 1
                        If .TipoRange = "QUANTILE" Then
                            cb.Break(k) = valores(CInt(Math.Ceiling(valores.Count * (k + 1) / (cb.BreakCount + 1))) - 1)
                        Else
                            cb.Break(k) = stat.Min + (stat.Max - stat.Min) * (k + 1) / (cb.BreakCount + 1)
                        End If
                    Next
                    cb.RampColors(Convert.ToUInt32(RGB(frm.pbCorInicial.BackColor.R, frm.pbCorInicial.BackColor.G, frm.pbCorInicial.BackColor.B)), Convert.ToUInt32(RGB(frm.pbCorFinal.BackColor.R, frm.pbCorFinal.BackColor.G, frm.pbCorFinal.BackColor.B)))
                    If .Tipo = "PONTO" Then cb.SizeSymbols(frm.nudSimboloInicial.Value, frm.nudSimboloFinal.Value)
                    grupo.Add(cb)
                Case "DOT"
                    frm.dot.DrawBackground = False
                    grupo.Add(frm.dot)
            End Select
            .pTema.Renderer = grupo
            .Figura = InsertIcone(.pTema.Symbol, .Tipoprivilia, .TipoTematico, False)
            .FiguraEscala = InsertIcone(.pTema.Symbol, .Tipoprivilia, .TipoTematico, True)
        End With
        concluir(mapa)
    End Sub

    ''' <summary>
    ''' Shows the field statistics of the active theme's layer.
    ''' </summary>
    Private Sub mnStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnStat.Click
        Dim mapa As frmMapa = mapaAtual()
        If mapa.TemaAtivo < 0 Then Exit Sub
        Dim frm As New frmStat
        frm.Layer = mapa.ptema(mapa.TemaAtivo).pTema.File
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The legend icon of a symbol, drawn by Figuras; escala gives the icon with the scale mark.
    ''' </summary>
    Public Function InsertIcone(ByVal symbol As MapObjectsLT2.Symbol, ByVal tipoPrivilia As String, ByVal tipoTematico As String, ByVal escala As Boolean) As Bitmap
        Dim fig As New Figuras(IIf(escala, 2, 1), 0, tipoPrivilia, symbol)
        Try
            Return fig.gerar()
        Finally
            fig.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The rectangle that holds every shape of the records. The recordset is left on its first
    ''' record.
    ''' </summary>
    Public Function calculaExtent(ByVal rs As MapObjectsLT2.Recordset) As MapObjectsLT2.Rectangle
        Dim ret As MapObjectsLT2.Rectangle = Nothing
        rs.MoveFirst()
        Do While Not rs.EOF
            Dim forma As Object = rs.Fields("Shape").Value
            Dim r As New MapObjectsLT2.Rectangle
            If TypeOf forma Is MapObjectsLT2.Point Then
                r.Left = forma.X : r.Right = forma.X : r.Top = forma.Y : r.Bottom = forma.Y
            Else
                r = forma.Extent
            End If
            If ret Is Nothing Then
                ret = New MapObjectsLT2.Rectangle
                ret.Left = r.Left : ret.Right = r.Right : ret.Top = r.Top : ret.Bottom = r.Bottom
            Else
                ret.Left = Math.Min(ret.Left, r.Left)
                ret.Right = Math.Max(ret.Right, r.Right)
                ret.Top = Math.Max(ret.Top, r.Top)
                ret.Bottom = Math.Min(ret.Bottom, r.Bottom)
            End If
            rs.MoveNext()
        Loop
        rs.MoveFirst()
        Return ret
    End Function

    ''' <summary>
    ''' Fills Arquivo's current theme, symbol and label for a new layer of this map from the file's
    ''' own default symbol. Returns False when the file is not a valid layer.
    ''' </summary>
    Private Function prepararTema(ByVal arquivo As String, ByVal nome As String, ByVal privilia As String) As Boolean
        Dim camada As New MapObjectsLT2.MapLayer
        Try
            camada.File = arquivo
        Catch ex As Exception
            Return False
        End Try
        If Not camada.Valid Then Return False
        Dim t As New Arquivo.Tema
        t.Mapa_Indice = mapaAtual().indice
        t.File_Path = arquivo
        t.Nome_Legenda = nome
        t.TipoPrivilia = privilia
        t.Conexao = numeroConexao
        t.blnTema = True
        t.blnTemaV = True
        t.EscalaMin = 1
        t.EscalaMax = 250000000
        t.Ativo = True
        Select Case camada.ShapeType
            Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePoint, MapObjectsLT2.ShapeTypeConstants.moShapeTypeMultipoint
                t.tipo = "PONTO"
            Case MapObjectsLT2.ShapeTypeConstants.moShapeTypeLine
                t.tipo = "LINHA"
            Case Else
                t.tipo = "POLIGONO"
        End Select
        Dim p As New Arquivo.PTema
        With camada.Symbol
            p.SymbolType = .SymbolType
            p.Style = .Style
            p.Size = .Size
            p.Outline = .Outline
            p.ColorR = .Color And &HFF : p.ColorG = (.Color >> 8) And &HFF : p.ColorB = (.Color >> 16) And &HFF
            p.OutlineColorR = .OutlineColor And &HFF : p.OutlineColorG = (.OutlineColor >> 8) And &HFF : p.OutlineColorB = (.OutlineColor >> 16) And &HFF
            If t.tipo = "PONTO" Then
                p.Rotation = .Rotation
                p.Character = .CharacterIndex
                p.FonteName = "Arial"
                If Not .Font Is Nothing Then p.FonteName = .Font.Name
            End If
        End With
        Dim l As New Arquivo.PLabel
        l.Nome_Fonte = "Arial"
        l.Size_Fonte = 8
        l.Campo_Ativo = camada.Records.TableDesc.FieldName(0)
        l.PlaceOn = True
        l.DrawBackground = True
        l.AligmentH = MapObjectsLT2.AlignmentConstants.moAlignCenter
        l.AligmentV = MapObjectsLT2.AlignmentConstants.moAlignCenter
        With mdlGlobal.Arquivo
            .TemaCorrente = t
            .PTemaCorrente = p
            .PLabelCorrente = l
        End With
        Return True
    End Function

    ''' <summary>
    ''' After layers change: rebuilds the rows, updates the map's commands and marks the workspace
    ''' as changed.
    ''' </summary>
    Private Sub concluir(ByVal mapa As frmMapa)
        iniciar2()
        mapa.ativacao()
        mapa.Map1.CtlRefresh()
        mdlGlobal.Arquivo.salvarsimnao = True
        mapa.habilitaSalvar()
    End Sub

    Private Shared Function corDoMatiz(ByVal matiz As Double) As Color
        Dim setor As Integer = CInt(Math.Floor(matiz / 60)) Mod 6
        Dim f As Integer = CInt((matiz / 60 - Math.Floor(matiz / 60)) * 200)
        Select Case setor
            Case 0 : Return Color.FromArgb(220, 20 + f, 20)
            Case 1 : Return Color.FromArgb(220 - f, 220, 20)
            Case 2 : Return Color.FromArgb(20, 220, 20 + f)
            Case 3 : Return Color.FromArgb(20, 220 - f, 220)
            Case 4 : Return Color.FromArgb(20 + f, 20, 220)
            Case Else : Return Color.FromArgb(220, 20, 220 - f)
        End Select
    End Function

    Public Sub iniciaMensagens()
        msg(0) = "Legend"
        msg(1) = "Remove the layer "
        msg(2) = "The layer could not be added: "
    End Sub

    Public Sub traduz()
        Dim t As New Traducao(28)
        With t
            If .ok Then
                msg(0) = .Linhas(0).Item(.coluna(0))
                msg(1) = .Linhas(1).Item(.coluna(0))
                msg(2) = .Linhas(2).Item(.coluna(0))
                mnaddlayer.Text = .Linhas(3).Item(.coluna(0))
                mnremovelayer.Text = .Linhas(4).Item(.coluna(0))
                mnAddImage.Text = .Linhas(5).Item(.coluna(0))
                mnAddQuery.Text = .Linhas(6).Item(.coluna(0))
                mnAddLabel.Text = .Linhas(7).Item(.coluna(0))
                mnAddThematic.Text = .Linhas(8).Item(.coluna(0))
                mnStat.Text = .Linhas(9).Item(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
End Class
