' Builds a small bitmap that stands for a map layer's symbol, either by drawing sample shapefiles
' in the form's Mapa control and exporting the picture or by loading a stored icon. The
' constructor makes sure the temp folder exists, binds sample point, line, area, border, scale and
' text layers to shapefiles, and keeps the kind string and the symbol. gerar then branches on that
' kind, the symbol type and Indi to decide what to produce. The sample layers exist only for kinds
' other than IMAGEM, and Mapa is touched only in gerar.
Imports MapObjectsLT2

Public Class Figuras
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal Indicei As Integer, ByVal Indicej As Integer, ByVal Tipo As String, ByVal Symbol As Symbol)
        MyBase.New()

        ' The temp folder must exist before gerar exports sample bitmaps into it. Create is
        ' skipped when the folder is already there.
        Dim objNewFolder As New System.IO.DirectoryInfo(ProgramPath & "System\Temp")
        If objNewFolder.Exists = False Then
            objNewFolder.Create()
        End If
        Indi = Indicei
        Indj = Indicej
        ' IMAGEM never reaches the drawing path in gerar, so it gets no sample layers and no
        ' stored symbol. simbolo stays Nothing for that kind.
        If Tipo <> "IMAGEM" Then
            Me.Ponto = New MapObjectsLT2.MapLayer
            Me.Linha = New MapObjectsLT2.MapLayer
            Me.Area = New MapObjectsLT2.MapLayer
            Me.Borda = New MapObjectsLT2.MapLayer
            Me.Escala = New MapObjectsLT2.MapLayer
            Me.Pontotexto = New MapObjectsLT2.MapLayer
            Me.Ponto.File = ProgramPath & "/System/Sysdata/ponto.shp"
            Me.Borda.File = ProgramPath & "/System/Sysdata/border.shp"
            Me.Area.File = ProgramPath & "/System/Sysdata/area.shp"
            Me.Linha.File = ProgramPath & "/System/Sysdata/linha.shp"
            Me.Escala.File = ProgramPath & "/System/Sysdata/Escala.shp"
            Me.Pontotexto.File = ProgramPath & "/System/Sysdata/PontoText.shp"

            'MODIFICANDO A ESCALA NA LEGENDA
            Dim VM As New ValueMapRenderer
            ' The renderer keeps the scale layer's own symbol type and colours its features by the
            ' Tipo field. Each of the values A, B and C gets its own solid-fill class.
            VM.SymbolType = CType(CType(Me.Escala, IMoMapLayer).Symbol, IMoSymbol).SymbolType
            VM.Field = "Tipo"
            VM.ValueCount = 3
            VM.Value(0) = "A"
            VM.Value(1) = "B"
            VM.Value(2) = "C"
            CType(VM.Symbol(0), IMoSymbol).Style = FillStyleConstants.moSolidFill
            CType(VM.Symbol(0), IMoSymbol).Color = Convert.ToUInt32(255)
            CType(VM.Symbol(0), IMoSymbol).OutlineColor = Convert.ToUInt32(255)
            CType(VM.Symbol(1), IMoSymbol).Style = FillStyleConstants.moSolidFill
            CType(VM.Symbol(1), IMoSymbol).Color = Convert.ToUInt32(16777215)
            CType(VM.Symbol(1), IMoSymbol).OutlineColor = Convert.ToUInt32(255)
            CType(VM.Symbol(2), IMoSymbol).Style = FillStyleConstants.moSolidFill
            CType(VM.Symbol(2), IMoSymbol).Color = Convert.ToUInt32(255)
            CType(VM.Symbol(2), IMoSymbol).OutlineColor = Convert.ToUInt32(255)
            ' The styling takes effect only once the renderer is assigned to the layer. After
            ' that, the local reference is no longer needed.
            CType(Me.Escala, IMoMapLayer).Renderer = VM
            VM = Nothing

            ' The border layer draws only an outline over a transparent fill, so it frames
            ' whichever sample layer gerar adds next to it.
            CType(CType(Me.Borda, IMoMapLayer).Symbol, IMoSymbol).OutlineColor = Convert.ToUInt32(16777215)
            CType(CType(Me.Borda, IMoMapLayer).Symbol, IMoSymbol).Style = FillStyleConstants.moTransparentFill

            Me.simbolo = Symbol
        End If
        ' The kind is stored for every type, IMAGEM included, because gerar branches on it before
        ' anything else.
        Me.TipoPrivilia = Tipo
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' This is the symbol whose colour, size, style and, for points, font, character and rotation
    ''' gerar copies onto the matching sample layer.
    ''' </summary>
    Dim simbolo As Symbol
    Dim TipoPrivilia As String
    Dim Ponto As MapLayer
    Dim Pontotexto As MapLayer
    Dim Linha As MapLayer
    Dim Area As MapLayer
    Dim Borda As MapLayer
    Dim Imagem As ImageLayer
    Dim Escala As MapLayer
    ''' <summary>
    ''' When Indi equals 2, gerar adds the scale layer or picks the Scale variant of an icon. Any
    ''' other value gives the plain or Legend variant.
    ''' </summary>
    Dim Indi As Integer
    Dim Indj As Integer

    ''' <summary>
    ''' Returns Nothing when TipoPrivilia matches none of the branches, or when a NORMAL, ESPECIAL or
    ''' QUERY symbol is not a fill, line or point symbol. Layers are added to Mapa on every call and
    ''' never removed here.
    ''' </summary>
    Public Function gerar() As Bitmap
        Dim Icon As Bitmap
        If Me.TipoPrivilia = "NORMAL" Or Me.TipoPrivilia = "ESPECIAL" Or Me.TipoPrivilia = "QUERY" Then
            ' Each branch adds the border first and then the one sample layer that matches the
            ' symbol type, and overwrites that layer's symbol with the stored symbol's properties.
            ' Line symbols copy only colour, size and style. Points also copy character index,
            ' font and rotation, so a font-based marker draws the same glyph.
            If CType(Me.simbolo, IMoSymbol).SymbolType = SymbolTypeConstants.moFillSymbol Then
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Borda)
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Area)
                CType(CType(Me.Area, IMoMapLayer).Symbol, IMoSymbol).Color = CType(Me.simbolo, IMoSymbol).Color
                CType(CType(Me.Area, IMoMapLayer).Symbol, IMoSymbol).Outline = CType(Me.simbolo, IMoSymbol).Outline
                CType(CType(Me.Area, IMoMapLayer).Symbol, IMoSymbol).OutlineColor = CType(Me.simbolo, IMoSymbol).OutlineColor
                CType(CType(Me.Area, IMoMapLayer).Symbol, IMoSymbol).Size = CType(Me.simbolo, IMoSymbol).Size
                CType(CType(Me.Area, IMoMapLayer).Symbol, IMoSymbol).Style = CType(Me.simbolo, IMoSymbol).Style
            ElseIf CType(Me.simbolo, IMoSymbol).SymbolType = SymbolTypeConstants.moLineSymbol Then
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Borda)
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Linha)
                CType(CType(Me.Linha, IMoMapLayer).Symbol, IMoSymbol).Color = CType(Me.simbolo, IMoSymbol).Color
                CType(CType(Me.Linha, IMoMapLayer).Symbol, IMoSymbol).Size = CType(Me.simbolo, IMoSymbol).Size
                CType(CType(Me.Linha, IMoMapLayer).Symbol, IMoSymbol).Style = CType(Me.simbolo, IMoSymbol).Style
            ElseIf CType(Me.simbolo, IMoSymbol).SymbolType = SymbolTypeConstants.moPointSymbol Then
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Borda)
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Ponto)
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Color = CType(Me.simbolo, IMoSymbol).Color
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Outline = CType(Me.simbolo, IMoSymbol).Outline
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).OutlineColor = CType(Me.simbolo, IMoSymbol).OutlineColor
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Size = CType(Me.simbolo, IMoSymbol).Size
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Style = CType(Me.simbolo, IMoSymbol).Style
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).CharacterIndex = CType(Me.simbolo, IMoSymbol).CharacterIndex
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Font = CType(Me.simbolo, IMoSymbol).Font
                CType(CType(Me.Ponto, IMoMapLayer).Symbol, IMoSymbol).Rotation = CType(Me.simbolo, IMoSymbol).Rotation
            End If

            ' With Indi equal to 2, the scale sample layer styled in the constructor is drawn as
            ' well.
            If Indi = 2 Then
                CType(Me.Mapa.Layers, IMoLayers).Add(Me.Escala)
            End If

            ' NORMAL and QUERY each get a new numbered file from the shared counter contafiguras.
            ' For example, counter 7 writes Temp/7.bmp and leaves the counter at 8, so earlier
            ' pictures are kept. ESPECIAL always writes tematico.bmp, replacing the previous
            ' export.
            If Me.TipoPrivilia = "NORMAL" Or Me.TipoPrivilia = "QUERY" Then
                ' Zooming to the full extent makes the export show every feature of the layers
                ' added so far.
                Me.Mapa.Extent = Me.Mapa.FullExtent
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Temp/" & contafiguras & ".bmp"
                contafiguras += 1
                Me.Mapa.ExportMap(ExportMapConstants.moExportBMP, arquivo, 1)
                ' Image.FromFile keeps the file open for as long as the returned image is alive.
                Icon = System.Drawing.Image.FromFile(arquivo)
            Else
                Me.Mapa.Extent = Me.Mapa.FullExtent
                Dim arquivo As String = ProgramPath & "/System/Temp/tematico.bmp"
                Me.Mapa.ExportMap(ExportMapConstants.moExportBMP, arquivo, 1)
                Icon = System.Drawing.Image.FromFile(arquivo)
            End If
        ElseIf Me.TipoPrivilia = "TEMATICO" Then
            ' Thematic symbols are not drawn; instead, a stored icon is chosen by symbol type, and
            ' Indi equal to 2 picks the Scale file. Every symbol type other than fill and line,
            ' not only points, falls to the point icons.
            If CType(Me.simbolo, IMoSymbol).SymbolType = SymbolTypeConstants.moFillSymbol Then
                If Indi = 2 Then
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicAreaScale.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                Else
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicAreaLegend.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                End If
            ElseIf CType(Me.simbolo, IMoSymbol).SymbolType = SymbolTypeConstants.moLineSymbol Then
                If Indi = 2 Then
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicLineScale.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                Else
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicLineLegend.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                End If
            Else
                If Indi = 2 Then
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicPointScale.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                Else
                    Dim arquivo As String
                    arquivo = ProgramPath & "/System/Ico/ThematicPointLegend.ico"
                    Icon = System.Drawing.Image.FromFile(arquivo)
                End If
            End If
        ElseIf Me.TipoPrivilia = "IMAGEM" Then
            If Indi = 2 Then
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/ImageScale.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            Else
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/Image.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            End If
        ElseIf Me.TipoPrivilia = "TEXTO" Then
            If Indi = 2 Then
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/labelScale.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            Else
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/label.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            End If
        ElseIf Me.TipoPrivilia = "TEMATICODOT" Then
            If Indi = 2 Then
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/ThematicDotScale.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            Else
                Dim arquivo As String
                arquivo = ProgramPath & "/System/Ico/ThematicDotLegend.ico"
                Icon = System.Drawing.Image.FromFile(arquivo)
            End If
        End If
        Return Icon
    End Function
End Class
