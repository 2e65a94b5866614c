Imports System.IO, System.Math
Imports MapObjectsLT2
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb

Partial Public Class Arquivo

    ''' <summary>
    ''' Adds the vector layer described by TemaCorrente to the map form
    ''' frmMapa(TemaCorrente.Mapa_Indice). It stores the layer's settings in the ptema slot whose
    ''' index is the layer count before Add, and builds the renderer chosen by Tipoprivilia and, for
    ''' TEMATICO, by TipoTematico. It returns True only when Layers.Add succeeds. A file that cannot
    ''' be assigned, an empty or oversized QUERY result, an invalid layer or a failed Add all give
    ''' False. The thematic branches read their symbols from the project file through LerSymbol, one
    ''' call per value or class.
    ''' </summary>
    Friend Function addVetorial() As Boolean
        ' retorno is what the normal end returns. The Exit Function paths return the function's
        ' own implicit result instead, which is never assigned here and so stays False.
        Dim retorno As Boolean = False
        ' All settings come from the class-level current objects (TemaCorrente, PTemaCorrente,
        ' PLabelCorrente, TematicoCorrente, DotCorrente, LabelRenderCorrente). They must be filled
        ' before this call.
        With mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice)
            ' The slot index is the layer count taken before the new layer is added, one past the
            ' existing layers.
            Dim temas As Integer = .Map1.Layers.Count
            ' The type fields are copied into the slot before the file is opened, and they stay
            ' there even if loading fails.
            With .ptema(temas)
                .Tipoprivilia = TemaCorrente.TipoPrivilia
                .TipoTematico = TemaCorrente.TipoTematico
                ' The slot's TipoRange is the copy tested later by the RANGE branch, which may
                ' overwrite it with "QUANTILE" for files of version "1.0/2005".
                .TipoRange = TemaCorrente.TipoRange
                ' A new MapLayer replaces whatever the slot held.
                .pTema = New MapObjectsLT2.MapLayer
            End With

            ' Only the File assignment is inside Try. Exceptions raised later, from fonts,
            ' renderers or the symbols LerSymbol returns, are not caught here and reach the
            ' caller.
            Try
                ' Assigning File can throw. The function then exits with False, and the index and
                ' working fields are left unchanged.
                .ptema(temas).pTema.File() = TemaCorrente.File_Path
            Catch e As Exception
                ' On this path nothing else is touched. Unlike the two QUERY exits below, the
                ' class-level working fields are not cleared here.
                Exit Function
            End Try
            ' Conexao is copied before the validity check, so the slot keeps TemaCorrente.Conexao
            ' even when the layer turns out invalid and is never added.
            .ptema(temas).Conexao = TemaCorrente.Conexao
            'verificando se o tema e valido
            If .ptema(temas).pTema.Valid Then
                ' Tipoprivilia was copied into the slot above, so this reads
                ' TemaCorrente.TipoPrivilia. The test query uses StringQuery as the filter and
                ' appends " order by FeatureID" after it, the same suffix the QUERY branch uses
                ' later.
                If .ptema(temas).Tipoprivilia = "QUERY" Then
                    '' colocando querynamanager
                    'se query estiver vazia avisa e nao carrega o tema
                    Dim recordsTeste As MapObjectsLT2.Recordset = .ptema(temas).pTema.SearchExpression(TemaCorrente.StringQuery & " order by FeatureID")
                    ' The query must return at least one record. 32767 is the largest Int16 value,
                    ' and the QUERY branch below creates one renderer entry and one label entry
                    ' per returned record, so larger results are refused.
                    If recordsTeste.Count > 0 Then
                        If recordsTeste.Count > 32767 Then
                            ' The text comes from msg(10) and the caption from msg(1).
                            ' iniciaMensagens, and traduz where used, must have filled msg before
                            ' this function runs.
                            MsgBox(msg(10), MsgBoxStyle.Exclamation, msg(1))
                            ' The class-level working fields are cleared here as they are at the
                            ' normal end. This exit returns False and skips the indiceGeral
                            ' assignment and the indiceTemaGeral increment.
                            CampoTematico = Nothing : FraseSQL = Nothing : NomeQuery = Nothing : path = Nothing : Ranges = Nothing
                            TipoRange = Nothing : TipoTematico = Nothing : numeroConexao = Nothing : nudMax = Nothing
                            ' Layers.Add has not run on this path, so the map keeps its layers.
                            ' Only the slot's type fields, Conexao and the new MapLayer set above
                            ' remain.
                            Exit Function
                        End If
                    Else
                        ' An empty result is refused with a critical message. The layer is not
                        ' added and False is returned.
                        MsgBox(msg(11), MsgBoxStyle.Critical, msg(1))
                        CampoTematico = Nothing : FraseSQL = Nothing : NomeQuery = Nothing : path = Nothing : Ranges = Nothing
                        TipoRange = Nothing : TipoTematico = Nothing : numeroConexao = Nothing : nudMax = Nothing
                        ' As in the oversized case, indiceTemaGeral does not advance and
                        ' ptema(temas).indiceGeral is left as it was.
                        Exit Function
                    End If
                End If

                ' Layers.Add reports success as a Boolean. Only on success is the return value
                ' True and the slot configured.
                If .Map1.Layers.Add(.ptema(temas).pTema) Then
                    retorno = True ' addVetorial true
                    With .ptema(temas)
                        ' Path keeps File_Path up to, but not including, the last separator.
                        ' Example: "C:\dados\rios.shp" gives "C:\dados". File_Path must contain a
                        ' separator, or LastIndexOf returns -1 and Substring throws.
                        .Path = TemaCorrente.File_Path.Substring(0, TemaCorrente.File_Path.LastIndexOfAny({"\"c, "/"c}))

                        ' The scale limits and the four flags are only stored on the slot here.
                        ' None of them is applied to the MapLayer in this function. blnLabel is
                        ' also read, from TemaCorrente rather than the slot, by the branches
                        ' below.
                        .EscalaMax = TemaCorrente.EscalaMax
                        .EscalaMin = TemaCorrente.EscalaMin
                        .blnTema = TemaCorrente.blnTema
                        .blnTemaE = TemaCorrente.blnTemaE
                        .blnTemaV = TemaCorrente.blnTemaV
                        .blnLabel = TemaCorrente.blnLabel
                        .NomeLegenda = TemaCorrente.Nome_Legenda
                        ' Tipo is read by the NORMAL and QUERY branches: "LINHA" skips the outline
                        ' settings and "PONTO" adds rotation, character index and font. It has to
                        ' be stored before the Select Case runs.
                        .Tipo = TemaCorrente.tipo
                        .Ativo = TemaCorrente.Ativo
                        ' Tipoprivilia selects NORMAL, QUERY, TEMATICO or TEXTO. Any other value
                        ' leaves the layer's own renderer and goes straight to the legend icons.
                        Select Case .Tipoprivilia
                            ' NORMAL sets two things in turn: first the label placer and its two
                            ' fonts from PLabelCorrente, then the MapLayer's base Symbol from
                            ' PTemaCorrente.
                            Case "NORMAL"
                                ' pFont is the COM font used by the MapObjects label symbol.
                                ' pfoonte receives a System.Drawing.Font built from the same name,
                                ' size and style flags.
                                .pFont = New stdole.StdFont
                                ' A fresh LabelPlacer and StdFont are created on each call, so
                                ' label settings left in this slot by an earlier layer do not
                                ' carry over.
                                .pLabel = New MapObjectsLT2.LabelPlacer
                                .pFont.Name() = PLabelCorrente.Nome_Fonte
                                Dim size As Double = PLabelCorrente.Size_Fonte
                                .pFont.Size() = PLabelCorrente.Size_Fonte
                                .pFont.Bold() = PLabelCorrente.Bold
                                .pFont.Italic() = PLabelCorrente.Italic
                                ' The font starts Regular. The chain below picks one of the 16
                                ' combinations of the four flags, and all four false keeps
                                ' Regular. Example: Bold and Underline alone give Bold Or
                                ' Underline.
                                Dim fonte As New Font(.pFont.Name, PLabelCorrente.Size_Fonte)
                                ' Every condition tests all four flags explicitly, so exactly one
                                ' branch matches and the order of the branches does not matter. A
                                ' match builds a new Font from the previous one, keeping its
                                ' family and size and replacing the style. Size_Fonte must be
                                ' above zero, because the System.Drawing.Font created on the line
                                ' above throws ArgumentException for a size of zero or less.
                                If PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                End If
                                ' pfoonte takes the finished font, and the local reference is
                                ' cleared.
                                .pfoonte = fonte : fonte = Nothing
                                ' The Font above took only the name from pFont and its style from
                                ' PLabelCorrente. Setting Strikethrough and Underline on pFont
                                ' only now therefore has no effect on pfoonte.
                                .pFont.Strikethrough() = PLabelCorrente.Strike
                                .pFont.Underline() = PLabelCorrente.Underline
                                ' Field is the attribute column whose values become the label
                                ' text, taken from Campo_Ativo.
                                .pLabel.Field = PLabelCorrente.Campo_Ativo
                                .pLabel.DrawBackground = PLabelCorrente.DrawBackground
                                .pLabel.AllowDuplicates = PLabelCorrente.AllowDuplicate
                                ' RGB packs the parts as R + G * 256 + B * 65536. Example:
                                ' RGB(255, 0, 0) is 255 and RGB(0, 0, 255) is 16711680.
                                .pLabel.MaskColor = RGB(PLabelCorrente.ColorMaskR, PLabelCorrente.ColorMaskG, PLabelCorrente.ColorMaskB)
                                .pLabel.MaskLabels = PLabelCorrente.MaskLabel
                                .pLabel.PlaceAbove = PLabelCorrente.PlaceAbove
                                .pLabel.PlaceBelow = PLabelCorrente.PlaceBelow
                                .pLabel.PlaceOn = PLabelCorrente.PlaceOn
                                .pLabel.DefaultSymbol.HorizontalAlignment = PLabelCorrente.AligmentH
                                .pLabel.DefaultSymbol.VerticalAlignment = PLabelCorrente.AligmentV
                                .pLabel.DefaultSymbol.Font() = .pFont
                                ' The text color uses the same RGB packing as the mask color. For
                                ' example, RGB(0, 128, 0) gives 128 * 256 = 32768.
                                .pLabel.DefaultSymbol.Color = RGB(PLabelCorrente.FontColorR, PLabelCorrente.FontColorG, PLabelCorrente.FontColorB)
                                .pLabel.DefaultSymbol.Height = PLabelCorrente.Height
                                ' The label placer becomes the layer's renderer only when blnLabel
                                ' is set. The Symbol settings below are applied either way.
                                If TemaCorrente.blnLabel Then .pTema.Renderer() = .pLabel 'apresentando a a fonte

                                ' These base Symbol values also feed the two legend icons built
                                ' after the Select Case, whether or not the label placer became
                                ' the renderer.
                                .pTema.Symbol.Style() = PTemaCorrente.Style
                                .pTema.Symbol.SymbolType() = PTemaCorrente.SymbolType
                                .pTema.Symbol.Size() = PTemaCorrente.Size
                                ' Outline and OutlineColor are set only for layers whose Tipo is
                                ' not "LINHA".
                                If .Tipo <> "LINHA" Then
                                    .pTema.Symbol.OutlineColor = RGB(PTemaCorrente.OutlineColorR, PTemaCorrente.OutlineColorG, PTemaCorrente.OutlineColorB)
                                    .pTema.Symbol.Outline() = PTemaCorrente.Outline
                                End If
                                .pTema.Symbol.Color() = RGB(PTemaCorrente.ColorR, PTemaCorrente.ColorG, PTemaCorrente.ColorB)
                                ' Point layers also take rotation, a character index and a font.
                                ' Only the font's Name is set, so its other properties keep their
                                ' defaults.
                                If .Tipo = "PONTO" Then
                                    ' Rotation is an Integer in PTemaCorrente, so only whole
                                    ' values reach the symbol.
                                    .pTema.Symbol.Rotation() = PTemaCorrente.Rotation
                                    ' CharacterIndex picks the glyph drawn from the font assigned
                                    ' on the lines just below.
                                    .pTema.Symbol.CharacterIndex() = PTemaCorrente.Character
                                    Dim font As New stdole.StdFont
                                    font.Name() = PTemaCorrente.FonteName
                                    .pTema.Symbol.Font() = font
                                End If


                            ' The base Symbol is set first because the ValueMapRenderer's default
                            ' symbol is copied from pTema.Symbol further down. Moving this after
                            ' that copy would carry unset values.
                            Case "QUERY"
                                .pTema.Symbol.Style() = PTemaCorrente.Style
                                .pTema.Symbol.SymbolType() = PTemaCorrente.SymbolType
                                .pTema.Symbol.Size() = PTemaCorrente.Size
                                If .Tipo <> "LINHA" Then
                                    .pTema.Symbol.OutlineColor = RGB(PTemaCorrente.OutlineColorR, PTemaCorrente.OutlineColorG, PTemaCorrente.OutlineColorB)
                                    .pTema.Symbol.Outline() = PTemaCorrente.Outline
                                End If
                                .pTema.Symbol.Color() = RGB(PTemaCorrente.ColorR, PTemaCorrente.ColorG, PTemaCorrente.ColorB)
                                If .Tipo = "PONTO" Then
                                    .pTema.Symbol.Rotation() = PTemaCorrente.Rotation
                                    .pTema.Symbol.CharacterIndex() = PTemaCorrente.Character
                                    Dim font As New stdole.StdFont
                                    font.Name() = PTemaCorrente.FonteName
                                    .pTema.Symbol.Font() = font
                                End If
                                'creating fonte
                                .pFont = New stdole.StdFont
                                ' The QUERY label placer takes the same settings as in NORMAL.
                                ' Here, though, all six font properties are set on pFont before
                                ' pfoonte is built.
                                .pLabel = New MapObjectsLT2.LabelPlacer
                                .pFont.Name() = PLabelCorrente.Nome_Fonte
                                .pFont.Bold() = PLabelCorrente.Bold
                                .pFont.Italic() = PLabelCorrente.Italic
                                .pFont.Strikethrough() = PLabelCorrente.Strike
                                .pFont.Underline() = PLabelCorrente.Underline
                                .pFont.Size() = PLabelCorrente.Size_Fonte
                                ' fonte2 follows the same sixteen-way selection as in NORMAL. It
                                ' is built from the pFont name and the PLabelCorrente flags, and
                                ' Size_Fonte must again be above zero.
                                Dim fonte2 As New Font(.pFont.Name, PLabelCorrente.Size_Fonte)
                                If PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Italic, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Bold, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Italic, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Underline, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                    fonte2 = New Font(fonte2, CType(FontStyle.Strikeout, FontStyle))
                                ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                End If
                                ' pfoonte keeps the System.Drawing form of the label font next to
                                ' the StdFont in pFont.
                                .pfoonte = fonte2 : fonte2 = Nothing

                                .pLabel.Field = PLabelCorrente.Campo_Ativo
                                .pLabel.DrawBackground = PLabelCorrente.DrawBackground
                                .pLabel.AllowDuplicates = PLabelCorrente.AllowDuplicate
                                .pLabel.MaskColor = RGB(PLabelCorrente.ColorMaskR, PLabelCorrente.ColorMaskG, PLabelCorrente.ColorMaskB)
                                .pLabel.MaskLabels = PLabelCorrente.MaskLabel
                                .pLabel.PlaceAbove = PLabelCorrente.PlaceAbove
                                .pLabel.PlaceBelow = PLabelCorrente.PlaceBelow
                                .pLabel.PlaceOn = PLabelCorrente.PlaceOn
                                .pLabel.DefaultSymbol.HorizontalAlignment = PLabelCorrente.AligmentH
                                .pLabel.DefaultSymbol.VerticalAlignment = PLabelCorrente.AligmentV
                                .pLabel.DefaultSymbol.Font = .pFont
                                .pLabel.DefaultSymbol.Color = RGB(PLabelCorrente.FontColorR, PLabelCorrente.FontColorG, PLabelCorrente.FontColorB)
                                .pLabel.DefaultSymbol.Height() = PLabelCorrente.Height
                                ' The slot keeps its own copy of the query text. The search below
                                ' reruns it with the same order clause as the earlier count test,
                                ' so RecordsQuery holds the same features counted there.
                                .StringQuery = TemaCorrente.StringQuery
                                ' RecordsQuery is kept on the slot. It is used again for the
                                ' extent at the end.
                                .RecordsQuery = .pTema.SearchExpression(.StringQuery & " order by FeatureID")
                                ' This empty GroupRenderer is replaced by the filled group at the
                                ' end of this branch.
                                .pTema.Renderer() = New MapObjectsLT2.GroupRenderer
                                'criando itens da legenda
                                Dim uniqueRenderer As New MapObjectsLT2.ValueMapRenderer
                                ' FeatureID is the key of this ValueMapRenderer, with one entry
                                ' per selected feature. With UseDefault off, features whose
                                ' FeatureID is not listed are not drawn by it, so the layer shows
                                ' only the query result.
                                uniqueRenderer.SymbolType() = .pTema.Symbol.SymbolType
                                ' The default symbol copies the base Symbol just set, property by
                                ' property. The loop further down then copies this default into
                                ' every value entry.
                                uniqueRenderer.DefaultSymbol.SymbolType() = .pTema.Symbol.SymbolType
                                uniqueRenderer.DefaultSymbol.Size() = .pTema.Symbol.Size
                                uniqueRenderer.DefaultSymbol.Color() = .pTema.Symbol.Color
                                uniqueRenderer.DefaultSymbol.Style() = .pTema.Symbol.Style
                                ' The outline is copied under the same "LINHA" rule as the base
                                ' Symbol, so a line layer's default symbol keeps its own outline
                                ' settings.
                                If .Tipo <> "LINHA" Then
                                    uniqueRenderer.DefaultSymbol.Outline() = .pTema.Symbol.Outline
                                    uniqueRenderer.DefaultSymbol.OutlineColor() = .pTema.Symbol.OutlineColor
                                End If

                                If .Tipo = "PONTO" Then
                                    uniqueRenderer.DefaultSymbol.CharacterIndex() = .pTema.Symbol.CharacterIndex
                                    uniqueRenderer.DefaultSymbol.Font() = .pTema.Symbol.Font
                                    uniqueRenderer.DefaultSymbol.Rotation() = .pTema.Symbol.Rotation
                                End If
                                ' Field must be set before the loop below, which reads each
                                ' record's key through uniqueRenderer.Field.
                                uniqueRenderer.Field() = "FeatureID"
                                ' Labels are keyed on FeatureID too, so with UseDefault off only
                                ' the selected features get labels.
                                .pLabel.ValueField() = "FeatureID"
                                ' Field stays the text shown, Campo_Ativo, while ValueField
                                ' decides which entry a feature falls under.
                                .pLabel.Field = PLabelCorrente.Campo_Ativo
                                ' uniqueStrings collects the FeatureID values as text, in
                                ' ascending FeatureID order because of the order clause on the
                                ' search.
                                Dim uniqueStrings As New MapObjectsLT2.Strings
                                ' One string is added per record, with no removal of duplicates.
                                ' This leaves RecordsQuery positioned at EOF.
                                While .RecordsQuery.EOF() = False
                                    ' ValueAsString turns each FeatureID into text, so both the
                                    ' renderer values and the label values are stored as strings.
                                    uniqueStrings.Add(CType(.RecordsQuery.Fields(uniqueRenderer.Field), MapObjectsLT2.Field).ValueAsString)
                                    .RecordsQuery.MoveNext()
                                End While
                                uniqueRenderer.UseDefault() = False
                                .pLabel.UseDefault() = False
                                ' ValueCount is set before the loop, which takes its bound from
                                ' this value and writes entries 0 to ValueCount - 1. For example,
                                ' three matching features give ValueCount 3 and entries 0, 1 and
                                ' 2.
                                uniqueRenderer.ValueCount() = uniqueStrings.Count()
                                ' The label placer gets the same count, so label entry k and
                                ' renderer entry k hold the same FeatureID.
                                .pLabel.ValueCount = uniqueStrings.Count()

                                ' Every entry copies the default symbol, so all selected features
                                ' look the same. The per-value entries only restrict what is
                                ' drawn.
                                For k As Integer = 0 To uniqueRenderer.ValueCount() - 1
                                    .pLabel.Value(k) = uniqueStrings.Item(k)
                                    ' Each label entry repeats the default label symbol's color,
                                    ' font, alignments and height, so every selected feature is
                                    ' labelled alike.
                                    .pLabel.Symbol(k).Color() = .pLabel.DefaultSymbol.Color
                                    .pLabel.Symbol(k).Font() = .pLabel.DefaultSymbol.Font
                                    .pLabel.Symbol(k).HorizontalAlignment() = .pLabel.DefaultSymbol.HorizontalAlignment
                                    .pLabel.Symbol(k).VerticalAlignment() = .pLabel.DefaultSymbol.VerticalAlignment
                                    .pLabel.Symbol(k).Height() = .pLabel.DefaultSymbol.Height
                                    uniqueRenderer.Value(k) = uniqueStrings.Item(k)

                                    ' Renderer entry k takes the default symbol's values one by
                                    ' one, under the same "LINHA" and "PONTO" rules as the base
                                    ' Symbol.
                                    uniqueRenderer.Symbol(k).SymbolType() = uniqueRenderer.DefaultSymbol.SymbolType
                                    uniqueRenderer.Symbol(k).Color() = uniqueRenderer.DefaultSymbol.Color
                                    uniqueRenderer.Symbol(k).Size() = uniqueRenderer.DefaultSymbol.Size
                                    uniqueRenderer.Symbol(k).Style() = uniqueRenderer.DefaultSymbol.Style
                                    If .Tipo <> "LINHA" Then
                                        uniqueRenderer.Symbol(k).Outline() = uniqueRenderer.DefaultSymbol.Outline
                                        uniqueRenderer.Symbol(k).OutlineColor() = uniqueRenderer.DefaultSymbol.OutlineColor
                                    End If
                                    If .Tipo = "PONTO" Then
                                        uniqueRenderer.Symbol(k).CharacterIndex() = uniqueRenderer.DefaultSymbol.CharacterIndex
                                        uniqueRenderer.Symbol(k).Font() = uniqueRenderer.DefaultSymbol.Font
                                        uniqueRenderer.Symbol(k).Rotation() = uniqueRenderer.DefaultSymbol.Rotation
                                    End If


                                Next
                                uniqueStrings = Nothing
                                ' The value renderer goes into the group first. The label placer
                                ' is added only when blnLabel is set.
                                Dim itemsuniques As New MapObjectsLT2.GroupRenderer
                                itemsuniques.Add(uniqueRenderer)
                                If TemaCorrente.blnLabel = True Then itemsuniques.Add(.pLabel)

                                .pTema.Renderer() = itemsuniques
                                itemsuniques = Nothing
                                uniqueRenderer = Nothing

                            ' Each thematic kind puts its renderer in a GroupRenderer, optionally
                            ' followed by the label placer.
                            Case "TEMATICO"
                                ' UNIQUE takes one value per record of the whole layer, in record
                                ' order, with no removal of duplicates. A value seen on two
                                ' records gets two entries.
                                If .TipoTematico = "UNIQUE" Then
                                    ' CampoTematico is copied to the slot first, because the
                                    ' renderer's Field below reads it from there.
                                    .CampoTematico = TemaCorrente.CampoTematico
                                    .pTema.Renderer() = New MapObjectsLT2.GroupRenderer
                                    'criando itens da legenda
                                    Dim uniqueRenderer As New MapObjectsLT2.ValueMapRenderer
                                    ' Only SymbolType is set on the default symbol, since
                                    ' UseDefault is turned off below.
                                    uniqueRenderer.DefaultSymbol.SymbolType() = .pTema.Symbol.SymbolType
                                    uniqueRenderer.SymbolType() = .pTema.Symbol.SymbolType
                                    ' The thematic field named by CampoTematico decides which
                                    ' entry each feature matches.
                                    uniqueRenderer.Field() = .CampoTematico
                                    Dim uniqueStrings As New MapObjectsLT2.Strings
                                    ' Records is the layer's full record set, not a query, so
                                    ' every feature adds one value to the list.
                                    Dim records As MapObjectsLT2.Recordset = .pTema.Records
                                    While records.EOF() = False
                                        uniqueStrings.Add(CType(records.Fields(uniqueRenderer.Field), MapObjectsLT2.Field).ValueAsString)
                                        records.MoveNext()
                                    End While
                                    records = Nothing
                                    uniqueRenderer.UseDefault() = False
                                    ' For example, records holding "A", "B" and "A" give
                                    ' ValueCount 3, entries "A", "B" and "A", and symbols read
                                    ' from positions 0, 1 and 2.
                                    uniqueRenderer.ValueCount() = uniqueStrings.Count()

                                    For k As Integer = 0 To uniqueRenderer.ValueCount() - 1
                                        uniqueRenderer.Value(k) = uniqueStrings.Item(k)
                                        ' The new Symbol is replaced at once by the object
                                        ' LerSymbol returns.
                                        Dim uniqueSymbol As New MapObjectsLT2.Symbol
                                        ' The symbol for entry k is read by position k, so the
                                        ' record order decides which symbol each value receives.
                                        uniqueSymbol = LerSymbol(TemaCorrente.Indice, TemaCorrente.Mapa_Indice, k)
                                        ' LerSymbol opens and closes its own connection to the
                                        ' .gmp file on every pass, so one query runs per value. It
                                        ' builds the file name from the class-level path and
                                        ' nomeArquivo, which must be set before this function
                                        ' runs. Read errors are shown in its message box and are
                                        ' not thrown.
                                        uniqueRenderer.Symbol(k).SymbolType() = uniqueSymbol.SymbolType
                                        uniqueRenderer.Symbol(k).Color() = uniqueSymbol.Color
                                        uniqueRenderer.Symbol(k).Size() = uniqueSymbol.Size
                                        uniqueRenderer.Symbol(k).Style() = uniqueSymbol.Style
                                        ' Point-only properties are copied only for point symbols.
                                        ' The outline is copied for every type but lines.
                                        If uniqueRenderer.Symbol(k).SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
                                            uniqueRenderer.Symbol(k).Rotation() = uniqueSymbol.Rotation
                                            uniqueRenderer.Symbol(k).CharacterIndex() = uniqueSymbol.CharacterIndex
                                            uniqueRenderer.Symbol(k).Font() = uniqueSymbol.Font
                                        End If
                                        If uniqueRenderer.Symbol(k).SymbolType <> MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                                            uniqueRenderer.Symbol(k).Outline() = uniqueSymbol.Outline
                                            uniqueRenderer.Symbol(k).OutlineColor() = uniqueSymbol.OutlineColor
                                        End If

                                    Next
                                    uniqueStrings = Nothing
                                    Dim itemsuniques As New MapObjectsLT2.GroupRenderer
                                    ' The value renderer goes into the group first. The label
                                    ' placer built below joins it only when blnLabel is set.
                                    itemsuniques.Add(uniqueRenderer)

                                    ' The label font is built the same way as in the NORMAL
                                    ' branch. The placer joins the group only when blnLabel is
                                    ' set.
                                    .pFont = New stdole.StdFont
                                    .pLabel = New MapObjectsLT2.LabelPlacer
                                    .pFont.Name() = PLabelCorrente.Nome_Fonte
                                    .pFont.Size() = PLabelCorrente.Size_Fonte
                                    .pFont.Bold() = PLabelCorrente.Bold
                                    .pFont.Italic() = PLabelCorrente.Italic
                                    .pFont.Strikethrough() = PLabelCorrente.Strike
                                    .pFont.Underline() = PLabelCorrente.Underline
                                    Dim fonte As New Font(.pFont.Name, PLabelCorrente.Size_Fonte)
                                    If PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    End If
                                    .pfoonte = fonte : fonte = Nothing

                                    .pLabel.Field = PLabelCorrente.Campo_Ativo
                                    .pLabel.DrawBackground = PLabelCorrente.DrawBackground
                                    .pLabel.AllowDuplicates = PLabelCorrente.AllowDuplicate
                                    .pLabel.MaskColor() = RGB(PLabelCorrente.ColorMaskR, PLabelCorrente.ColorMaskG, PLabelCorrente.ColorMaskB)
                                    .pLabel.MaskLabels() = PLabelCorrente.MaskLabel
                                    .pLabel.PlaceAbove = PLabelCorrente.PlaceAbove
                                    .pLabel.PlaceBelow = PLabelCorrente.PlaceBelow
                                    .pLabel.PlaceOn = PLabelCorrente.PlaceOn
                                    .pLabel.DefaultSymbol.HorizontalAlignment = PLabelCorrente.AligmentH
                                    .pLabel.DefaultSymbol.VerticalAlignment = PLabelCorrente.AligmentV
                                    .pLabel.DefaultSymbol.Font = .pFont
                                    .pLabel.DefaultSymbol.Color = RGB(PLabelCorrente.FontColorR, PLabelCorrente.FontColorG, PLabelCorrente.FontColorB)
                                    .pLabel.DefaultSymbol.Height = PLabelCorrente.Height
                                    If TemaCorrente.blnLabel = True Then itemsuniques.Add(.pLabel)
                                    .pTema.Renderer() = itemsuniques
                                    itemsuniques = Nothing
                                    uniqueRenderer = Nothing
                                ' RANGE builds a ClassBreaksRenderer. Its breaks come from the
                                ' records for QUANTILE and EQUAL, and from the project file for
                                ' CUSTOM.
                                ElseIf .TipoTematico = "RANGE" Then
                                    'correcao 1.0.1
                                    If Versao = "1.0/2005" Then
                                        ' Files of version "1.0/2005" have no break column, and
                                        ' LerSymbol sets BreakMoment to zero for them. A CUSTOM
                                        ' range from such a file is therefore turned into
                                        ' QUANTILE, and its breaks are computed from the data
                                        ' instead. The change is written to the slot's TipoRange,
                                        ' which the tests below read.
                                        If .TipoRange = "CUSTOM" Then .TipoRange = "QUANTILE" 'correcao
                                    End If
                                    .CampoTematico = TemaCorrente.CampoTematico
                                    ' This empty GroupRenderer is replaced when the filled group
                                    ' is assigned at the end of the branch.
                                    .pTema.Renderer = New MapObjectsLT2.GroupRenderer
                                    ' This sets the slot's nudMax. The class field of the same
                                    ' name is cleared at the end of the function.
                                    .nudMax = 100
                                    'criando itens da legenda
                                    Dim rangeRenderer As New MapObjectsLT2.ClassBreaksRenderer
                                    ' The renderer's SymbolType follows the base Symbol. NORMAL
                                    ' and QUERY set that Symbol, but this branch does not, so it
                                    ' holds whatever the MapLayer has after loading its file.
                                    rangeRenderer.SymbolType() = .pTema.Symbol.SymbolType
                                    ' Field names the column the breaks are compared against. On
                                    ' the next line Conta is a Double, and CType to Short rounds
                                    ' it to the nearest whole number, with halves going to the
                                    ' even one, so 2.5 gives 2 and 3.5 gives 4. A value outside
                                    ' the Short range throws OverflowException.
                                    rangeRenderer.Field() = .CampoTematico
                                    ' BreakCount breaks make BreakCount+1 classes. This is why the
                                    ' symbol loop below runs from 0 to BreakCount inclusive.
                                    rangeRenderer.BreakCount() = CType(TematicoCorrente.Conta, Short)
                                    ' QUANTILE cuts the records, sorted by the thematic field,
                                    ' into BreakCount+1 groups of near-equal size. Stats is taken
                                    ' on FeatureID only to get the record count. Example: 10
                                    ' records and 3 breaks start with mm = 4, and the steps land
                                    ' on the 2nd, 4th and 7th sorted values, leaving groups of 2,
                                    ' 2, 3 and 3 records.
                                    If .TipoRange = "QUANTILE" Then
                                        ' Only Stats.Count is read from these statistics, as the
                                        ' number of records to share out among the classes.
                                        Dim Stats As MapObjectsLT2.Statistics = .pTema.Records.CalculateStatistics("FeatureID")
                                        ' The order by sorts ascending on the thematic field,
                                        ' which the stepping below relies on. The filter matches
                                        ' the records whose FeatureID is above -1.
                                        Dim queryUtil As String = "FeatureID > -1 order by " & rangeRenderer.Field
                                        Dim recordsutil As MapObjectsLT2.Recordset = .pTema.SearchExpression(queryUtil)
                                        ' After MoveFirst the cursor sits on the smallest value of
                                        ' the field, which the next line keeps as current.
                                        recordsutil.MoveFirst()
                                        ' current is read into a Double, so the thematic field has
                                        ' to hold numeric values.
                                        Dim current As Double = recordsutil.Fields(rangeRenderer.Field).Value()
                                        Dim total2 As Integer = Stats.Count
                                        ' Before the first cut, all records and all BreakCount + 1
                                        ' groups remain. Int truncates each share, so 10 records
                                        ' and 4 groups give a first share of 2, not 2.5.
                                        Dim mm As Integer = rangeRenderer.BreakCount + 1
                                        ' There is one pass per break. With BreakCount 0 no break
                                        ' is set, and all records form a single class.
                                        For k As Integer = 0 To rangeRenderer.BreakCount - 1
                                            If k = 0 Then
                                                ' The first group starts on the record MoveFirst
                                                ' already reached, so this loop starts at 2 and
                                                ' moves one step fewer than later groups. When
                                                ' total2 / mm is below 2 no move is made.
                                                For ii As Integer = 2 To Int(total2 / mm)
                                                    ' Each MoveNext advances one record in ascending
                                                    ' order of the thematic field.
                                                    recordsutil.MoveNext()
                                                Next
                                                ' total2 and mm count the records and groups still
                                                ' left, so each later group takes an even share of
                                                ' what remains.
                                                total2 = total2 - Int(total2 / mm)
                                                mm = mm - 1
                                                ' Each break is set just above the cut value, so
                                                ' that value falls below the break. When the cut
                                                ' value equals the smallest value, the offset is
                                                ' 0.000002 instead of 0.000001.
                                                If recordsutil.Fields(rangeRenderer.Field).Value() = current Then
                                                    rangeRenderer.Break(k) = recordsutil.Fields(rangeRenderer.Field).Value() + 0.000002
                                                Else
                                                    rangeRenderer.Break(k) = recordsutil.Fields(rangeRenderer.Field).Value + 0.000001
                                                End If
                                            Else ' se nao for primeira iteracao
                                                ' For later groups the cursor is already on the
                                                ' previous cut record, so a full share of moves
                                                ' lands on the last record of the new group.
                                                ' Example: with 8 records and 3 groups left, Int(8 /
                                                ' 3) = 2 moves go from the 2nd to the 4th sorted
                                                ' record.
                                                For ii As Integer = 1 To Int(total2 / mm)
                                                    recordsutil.MoveNext()
                                                Next
                                                total2 = total2 - Int(total2 / mm)
                                                mm = mm - 1
                                                ' If the cut value is not above the previous break,
                                                ' as happens with runs of equal values, the break
                                                ' goes 0.000002 past the previous one, so breaks
                                                ' stay strictly increasing.
                                                If recordsutil.Fields(rangeRenderer.Field).Value <= rangeRenderer.Break(k - 1) Then
                                                    rangeRenderer.Break(k) = rangeRenderer.Break(k - 1) + 0.000002
                                                Else
                                                    ' A cut value above the previous break becomes the
                                                    ' break itself plus 0.000001, the same offset the
                                                    ' first cut uses when the values differ.
                                                    rangeRenderer.Break(k) = recordsutil.Fields(rangeRenderer.Field).Value + 0.000001
                                                End If
                                            End If
                                        Next
                                        recordsutil = Nothing
                                        Stats = Nothing
                                    ElseIf .TipoRange = "EQUAL" Then
                                        ' EQUAL takes its statistics on the thematic field itself,
                                        ' to get its Min and Max.
                                        Dim Stats As MapObjectsLT2.Statistics = .pTema.Records.CalculateStatistics(rangeRenderer.Field)
                                        ' EQUAL splits Min..Max into BreakCount+1 equal widths.
                                        ' Example: Min 0, Max 100 and 4 breaks give a width of 20
                                        ' and breaks 20.000001, 40.000001, 60.000001 and
                                        ' 80.000001. When Max equals Min every break becomes Min +
                                        ' 0.000001.
                                        Dim intervalo As Double = (Stats.Max - Stats.Min) / (rangeRenderer.BreakCount + 1)
                                        ' Break k is Min plus k + 1 widths, so the top class runs
                                        ' from the last break up to Max.
                                        For k As Integer = 0 To rangeRenderer.BreakCount - 1
                                            rangeRenderer.Break(k) = Stats.Min + (intervalo * (k + 1)) + 0.000001
                                        Next
                                        Stats = Nothing
                                    End If


                                    'criando symbols
                                    For k As Integer = 0 To rangeRenderer.BreakCount
                                        ' There is one pass per class, and the symbol for class k
                                        ' is read by its position k.
                                        Dim rangeSymbol As New MapObjectsLT2.Symbol
                                        ' LerSymbol also sets BreakMoment from the same row. The
                                        ' CUSTOM assignment below must therefore come after this
                                        ' call in the same pass.
                                        rangeSymbol = LerSymbol(TemaCorrente.Indice, TemaCorrente.Mapa_Indice, k)
                                        ' For CUSTOM, each break below BreakCount takes
                                        ' BreakMoment as read on that pass. The last pass only
                                        ' sets the symbol of the top class.
                                        If .TipoRange = "CUSTOM" And k < rangeRenderer.BreakCount Then
                                            ' For CUSTOM neither QUANTILE nor EQUAL ran above, so
                                            ' these file values are the only breaks the renderer
                                            ' gets. Example: with BreakCount 2, passes 0 and 1 set
                                            ' Break(0) and Break(1), and pass 2 only reads the
                                            ' symbol for class 2.
                                            rangeRenderer.Break(k) = BreakMoment
                                        End If
                                        ' Class k's symbol is copied from the file symbol under
                                        ' the same point and line rules as in the UNIQUE branch.
                                        rangeRenderer.Symbol(k).SymbolType() = rangeSymbol.SymbolType
                                        rangeRenderer.Symbol(k).Color() = rangeSymbol.Color
                                        rangeRenderer.Symbol(k).Size() = rangeSymbol.Size
                                        rangeRenderer.Symbol(k).Style() = rangeSymbol.Style
                                        If rangeRenderer.Symbol(k).SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
                                            rangeRenderer.Symbol(k).Rotation() = rangeSymbol.Rotation
                                            rangeRenderer.Symbol(k).CharacterIndex() = rangeSymbol.CharacterIndex
                                            rangeRenderer.Symbol(k).Font() = rangeSymbol.Font
                                        End If
                                        If rangeRenderer.Symbol(k).SymbolType <> MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                                            rangeRenderer.Symbol(k).Outline() = rangeSymbol.Outline
                                            rangeRenderer.Symbol(k).OutlineColor() = rangeSymbol.OutlineColor
                                        End If
                                    Next
                                    Dim itemsuniques As New MapObjectsLT2.GroupRenderer
                                    ' The class-breaks renderer is the first member of the group.
                                    ' The label placer built below is appended only when blnLabel
                                    ' is set.
                                    itemsuniques.Add(rangeRenderer)

                                    ' The label placer and both fonts are built exactly as in
                                    ' UNIQUE, from PLabelCorrente.
                                    .pFont = New stdole.StdFont
                                    .pLabel = New MapObjectsLT2.LabelPlacer
                                    .pFont.Name = PLabelCorrente.Nome_Fonte
                                    .pFont.Size = PLabelCorrente.Size_Fonte
                                    .pFont.Bold = PLabelCorrente.Bold
                                    .pFont.Italic = PLabelCorrente.Italic
                                    .pFont.Strikethrough = PLabelCorrente.Strike
                                    .pFont.Underline() = PLabelCorrente.Underline
                                    Dim fonte As New Font(.pFont.Name, PLabelCorrente.Size_Fonte)
                                    If PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = True And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Bold, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = True And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Italic, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = True And PLabelCorrente.Strike = False Then
                                        fonte = New Font(fonte, CType(FontStyle.Underline, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = True Then
                                        fonte = New Font(fonte, CType(FontStyle.Strikeout, FontStyle))
                                    ElseIf PLabelCorrente.Bold = False And PLabelCorrente.Italic = False And PLabelCorrente.Underline = False And PLabelCorrente.Strike = False Then
                                    End If
                                    .pfoonte = fonte : fonte = Nothing

                                    .pLabel.Field = PLabelCorrente.Campo_Ativo
                                    .pLabel.DrawBackground = PLabelCorrente.DrawBackground
                                    .pLabel.AllowDuplicates = PLabelCorrente.AllowDuplicate
                                    .pLabel.MaskColor() = RGB(PLabelCorrente.ColorMaskR, PLabelCorrente.ColorMaskG, PLabelCorrente.ColorMaskB)
                                    .pLabel.MaskLabels() = PLabelCorrente.MaskLabel
                                    .pLabel.PlaceAbove = PLabelCorrente.PlaceAbove
                                    .pLabel.PlaceBelow = PLabelCorrente.PlaceBelow
                                    .pLabel.PlaceOn = PLabelCorrente.PlaceOn
                                    .pLabel.DefaultSymbol.HorizontalAlignment = PLabelCorrente.AligmentH
                                    .pLabel.DefaultSymbol.VerticalAlignment = PLabelCorrente.AligmentV
                                    .pLabel.DefaultSymbol.Font = .pFont
                                    .pLabel.DefaultSymbol.Color = RGB(PLabelCorrente.FontColorR, PLabelCorrente.FontColorG, PLabelCorrente.FontColorB)
                                    .pLabel.DefaultSymbol.Height = PLabelCorrente.Height
                                    If TemaCorrente.blnLabel = True Then itemsuniques.Add(.pLabel)

                                    .pTema.Renderer() = itemsuniques
                                    itemsuniques = Nothing
                                    rangeRenderer = Nothing
                                ' In the dot density renderer, each dot stands for DotValue units
                                ' of the field. Example: a DotValue of 1000 and a field value of
                                ' 5000 give 5 dots.
                                ElseIf .TipoTematico = "DOT" Then
                                    ' CampoTematico is kept on the slot and names the field whose
                                    ' values set the dot count.
                                    .CampoTematico = TemaCorrente.CampoTematico
                                    .pTema.Renderer = New MapObjectsLT2.GroupRenderer
                                    Dim dotRender As New MapObjectsLT2.DotDensityRenderer
                                    dotRender.Field() = .CampoTematico
                                    ' DotColor is held as a Double and assigned as stored, with no
                                    ' RGB packing here.
                                    dotRender.DotColor() = DotCorrente.DotColor
                                    dotRender.DotSize() = DotCorrente.DotSize
                                    dotRender.DotValue() = DotCorrente.DotValue
                                    dotRender.DrawBackground() = False
                                    Dim itemsdot As New MapObjectsLT2.GroupRenderer
                                    itemsdot.Add(dotRender)
                                    ' The dot group replaces the empty group set just above. No
                                    ' label placer is added to it, whatever blnLabel holds.
                                    .pTema.Renderer() = itemsdot
                                    dotRender = Nothing
                                    itemsdot = Nothing
                                    ' This label placer on "Nome" is stored in pLabel but not
                                    ' added to the layer's renderer here.
                                    .pLabel = New MapObjectsLT2.LabelPlacer
                                    .pLabel.Field() = "Nome"
                                End If

                            ' TEXTO draws the Field text through a LabelRenderer, and only
                            ' Symbol(0) is configured.
                            Case "TEXTO"
                                ' The LabelRenderer becomes the layer's renderer directly, without
                                ' a GroupRenderer around it, unlike the thematic kinds.
                                Dim rendText As New MapObjectsLT2.LabelRenderer
                                rendText.AllowDuplicates() = LabelRenderCorrente.Allow
                                rendText.DrawBackground() = False
                                rendText.Field() = LabelRenderCorrente.Field
                                rendText.Flip() = LabelRenderCorrente.Flip
                                rendText.SplinedText() = LabelRenderCorrente.Splined
                                ' Color, height, alignments and rotation go to the first symbol
                                ' straight from LabelRenderCorrente. Color is not passed through
                                ' RGB, so it is stored already packed.
                                rendText.Symbol(0).Color = LabelRenderCorrente.Color
                                rendText.Symbol(0).Height = LabelRenderCorrente.Height
                                rendText.Symbol(0).HorizontalAlignment = LabelRenderCorrente.Horizontal
                                rendText.Symbol(0).VerticalAlignment = LabelRenderCorrente.Vertical
                                rendText.Symbol(0).Rotation = LabelRenderCorrente.Rotation
                                Dim fontText As New stdole.StdFont
                                fontText.Name() = LabelRenderCorrente.Fonte
                                fontText.Bold() = LabelRenderCorrente.Bold
                                fontText.Italic() = LabelRenderCorrente.Italic
                                fontText.Strikethrough() = LabelRenderCorrente.Strike
                                fontText.Underline() = LabelRenderCorrente.Underline
                                ' Size is a Decimal. The System.Drawing font below also uses it,
                                ' so it must be above zero.
                                fontText.Size() = LabelRenderCorrente.Size
                                rendText.Symbol(0).Font() = fontText
                                .pTema.Renderer = rendText
                                ' This font is built from LabelRenderCorrente, not from
                                ' PLabelCorrente.
                                Dim fonte As New Font(LabelRenderCorrente.Fonte, LabelRenderCorrente.Size)
                                ' This is the same sixteen-way style selection as for the label
                                ' fonts, driven by the LabelRenderCorrente flags.
                                If LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Italic, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = True And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Bold, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Underline, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = True And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Italic, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Underline Or FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = True And LabelRenderCorrente.Strike = False Then
                                    fonte = New Font(fonte, CType(FontStyle.Underline, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = True Then
                                    fonte = New Font(fonte, CType(FontStyle.Strikeout, FontStyle))
                                ElseIf LabelRenderCorrente.Bold = False And LabelRenderCorrente.Italic = False And LabelRenderCorrente.Underline = False And LabelRenderCorrente.Strike = False Then
                                End If

                                .pfoonte = fonte : fonte = Nothing

                                ' CampoTematico is stored on the slot for TEXTO too, though no
                                ' renderer here reads it.
                                .CampoTematico = TemaCorrente.CampoTematico
                                ' This placer on "Nome" is stored in pLabel but not attached to
                                ' the renderer.
                                .pLabel = New MapObjectsLT2.LabelPlacer
                                .pLabel.Field() = "Nome"

                        End Select
                        ' Both legend icons are built from the layer's base Symbol, not from the
                        ' renderers set above. They differ only in the last argument, and the
                        ' results are stored as Figura and FiguraEscala.
                        .Figura = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Legenda1.InsertIcone(.pTema.Symbol, TemaCorrente.TipoPrivilia, TemaCorrente.TipoTematico, False)
                        .FiguraEscala = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Legenda1.InsertIcone(.pTema.Symbol, TemaCorrente.TipoPrivilia, TemaCorrente.TipoTematico, True)
                        ' For QUERY the rectangle is computed from the query records, so it covers
                        ' only the selected features. Other layers use the full layer extent.
                        If TemaCorrente.TipoPrivilia = "QUERY" Then
                            .Rectangle = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Legenda1.calculaExtent(.RecordsQuery)
                        Else
                            .Rectangle = .pTema.Extent
                        End If
                    End With

                End If
            End If
            ' This runs whenever the file assignment succeeded, even if the layer is invalid or
            ' Add failed.
            .ptema(temas).indiceGeral = indiceTemaGeral
        End With

        ' The index advances on every path that reaches here, including an invalid layer or a
        ' failed Add. The early exits do not advance it.
        indiceTemaGeral = indiceTemaGeral + 1 ' incremento no indice geral

        ' The class-level working fields are cleared so values from this call do not carry into
        ' the next one.
        CampoTematico = Nothing : FraseSQL = Nothing : NomeQuery = Nothing : path = Nothing : Ranges = Nothing
        ' path is among the fields cleared here, and LerSymbol builds its file name from it. Any
        ' later call that reads symbols needs path set again. nudMax here is the class field, so
        ' the slot's nudMax set in the RANGE branch keeps 100.
        TipoRange = Nothing : TipoTematico = Nothing : numeroConexao = Nothing : nudMax = Nothing
        ' The result is True only when Layers.Add succeeded. The branch work after Add does not
        ' change it.
        Return retorno
    End Function

End Class
