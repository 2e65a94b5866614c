' Sets up a style editor for one map layer's symbol. The constructor picks the map window by index
' and copies the incoming symbol and the layer's label placer into form-level fields. It then
' shows only the group box that matches the symbol type (fill, line or point) and fills in its
' size, style, colour and outline controls. Messages and translation are prepared before any
' branch reads msg. Dispose releases the designer's component container before the base form.
Partial Public Class frmStilo
    Inherits System.Windows.Forms.Form

    Dim pborda As New MapObjectsLT2.MapLayer
    Dim plinha As New MapObjectsLT2.MapLayer
    Dim pponto As New MapObjectsLT2.MapLayer
    Dim ppontotext As New MapObjectsLT2.MapLayer
    Dim parea As New MapObjectsLT2.MapLayer
    Dim plinhatext As New MapObjectsLT2.MapLayer
    Dim pareatext As New MapObjectsLT2.MapLayer
    Dim ok As Boolean = False
    Dim primeira As Boolean = True
    Dim pri1 As Boolean = True
    Dim pri2 As Boolean = True
    Dim pri3 As Boolean = True
    Dim pri4 As Boolean = True
    Dim pri5 As Boolean = True
    ''' <summary>
    ''' Holds seven entries (0 to 6); the constructor reads entries 1, 2 and 3 as the window title
    ''' for fill, line and point symbols.
    ''' </summary>
    Dim msg(6) As String

    Public Sub New(ByVal meindice As Integer, ByVal TipoLayer As String, ByVal TipoPrivilia As String, _
                   ByVal IndiceDoMomento As Integer, ByVal Symbol As MapObjectsLT2.Symbol)

        ' Must come first, because every later step sets properties on designer-created controls,
        ' which are Nothing until this runs.
        Call InitializeComponent()

        ' Both calls precede the Select Case below, so msg is populated before the title is taken
        ' from it.
        Call iniciaMensagens()
        Call traduz()

        'primeiro bloco de codigo adicionado á inicialização
        indice = meindice

        'j'a activo que o valor passado n~ao é o icon index do treecontrol
        'j'a vem tranformado

        mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor



        ' Only a "MAPA" layer gets any setup. "TEXTO" does nothing, "QUERY" hides the draw
        ' checkbox and shows the query tab, and any other privilege is handled as a raster by
        ' disabling the tab page at index 2. QUERY and raster layers then both go on to copy the
        ' symbol.
        If TipoLayer = "MAPA" Then
            If TipoPrivilia = "TEXTO" Then
                'fica quieto
            Else
                If TipoPrivilia = "QUERY" Then
                    CheckBoxDraw.Visible = False
                    TabPage3.Visible = True
                    ' The box and fraseAtual both start from the layer's current query string.
                    txtString.Text = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).StringQuery
                    fraseAtual = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).StringQuery
                Else
                    'raster

                    Graphic.TabPages.Item(2).Enabled = False
                End If

                '########################## bloco adicionado 04-Agosto#############################
                '************************************************************************************
                'fica tudo activo caso alguma coisa  n~ao esteja copiada
                simbolo = New MapObjectsLT2.SymbolClass
                ' Copies the symbol into a new SymbolClass property by property, so the form works
                ' on its own instance rather than on the object passed in.
                simbolo.SymbolType = Symbol.SymbolType
                simbolo.Color = Symbol.Color
                simbolo.Size = Symbol.Size
                simbolo.Style = Symbol.Style
                ' Font, rotation and character index are copied only for point symbols.
                If simbolo.SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
                    simbolo.Font = Symbol.Font
                    simbolo.Rotation = Symbol.Rotation
                    simbolo.CharacterIndex = Symbol.CharacterIndex
                End If
                ' Outline settings are copied for fill and point symbols only, never for lines.
                If simbolo.SymbolType <> MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
                    simbolo.Outline = Symbol.Outline
                    simbolo.OutlineColor = Symbol.OutlineColor
                End If

                ' The label placer is rebuilt the same way, and each DefaultSymbol property is
                ' assigned separately onto the new placer's default symbol.
                With mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pLabel
                    label = New MapObjectsLT2.LabelPlacerClass

                    label.DrawBackground = .DrawBackground
                    label.AllowDuplicates = .AllowDuplicates
                    label.DefaultSymbol.Color = .DefaultSymbol.Color
                    label.DefaultSymbol.Fitted = .DefaultSymbol.Fitted
                    label.DefaultSymbol.Font = .DefaultSymbol.Font
                    label.DefaultSymbol.Height = .DefaultSymbol.Height
                    label.DefaultSymbol.HorizontalAlignment = .DefaultSymbol.HorizontalAlignment
                    label.DefaultSymbol.Rotation = .DefaultSymbol.Rotation
                    label.DefaultSymbol.VerticalAlignment = .DefaultSymbol.VerticalAlignment
                    label.Field = .Field
                    label.MaskColor = .MaskColor
                    label.MaskLabels = .MaskLabels
                    label.PlaceAbove = .PlaceAbove
                    label.PlaceBelow = .PlaceBelow
                    label.PlaceOn = .PlaceOn
                    label.UseDefault = .UseDefault
                End With

                tipodeletra = New stdole.StdFont
                ' After this assignment tipodeletra refers to the same font object as the layer's
                ' pFont, so the StdFont created on the line above is not kept.
                tipodeletra = mdlGlobal.frmMapa(indice).ptema(IndiceDoMomento).pFont

                ' Chooses by the incoming symbol's type. A type other than fill, line or point
                ' leaves every group box visible and the title unchanged.
                Select Case Symbol.SymbolType

                    Case MapObjectsLT2.SymbolTypeConstants.moFillSymbol
                        GroupBoxLine.Visible = False
                        GroupBoxPoint.Visible = False
                        GroupBoxText.Visible = False

                        Me.Text = msg(1)


                        ' Size is narrowed to Short before reaching the NumericUpDown. Value
                        ' throws ArgumentOutOfRangeException if the number lies outside the
                        ' control's Minimum and Maximum.
                        Dim tamanhodolapis As Short = Symbol.Size
                        nudWeightArea.Value = tamanhodolapis
                        cbOutline.Checked = Symbol.Outline


                        ' Each case sets the image index equal to the fill style number.
                        Select Case Symbol.Style

                            ' Styles 0 to 9 map one-to-one onto image indices. Any other style
                            ' leaves ImageIndex as the designer set it, and the preview below
                            ' copies that image.
                            Case 0 'solid
                                Buttonfillstyle.ImageIndex = 0

                            Case 1 'trasparente
                                Buttonfillstyle.ImageIndex = 1

                            Case 2 'diag cima esquerda
                                Buttonfillstyle.ImageIndex = 2

                            Case 3 'refracçao
                                Buttonfillstyle.ImageIndex = 3

                            Case 4 'vertical
                                Buttonfillstyle.ImageIndex = 4

                            Case 5
                                Buttonfillstyle.ImageIndex = 5

                            Case 6 'horizontal
                                Buttonfillstyle.ImageIndex = 6

                            Case 7 'diag cima direita
                                Buttonfillstyle.ImageIndex = 7

                            Case 8
                                Buttonfillstyle.ImageIndex = 8

                            Case 9 'diagonal cruz
                                Buttonfillstyle.ImageIndex = 9

                        End Select
                        pbSampleFill.Image = Buttonfillstyle.Image
                        Dim cordelafill As Integer
                        cordelafill = Symbol.Color
                        ' MapObjects colours are OLE integers in BGR order, so FromOle turns 255
                        ' into red. cor is reused and keeps only the last colour converted.
                        cor = ColorTranslator.FromOle(cordelafill)
                        PictureBoxcolorfill.BackColor = cor


                        Dim cordelafilllinha As Integer
                        cordelafilllinha = Symbol.OutlineColor
                        cor = ColorTranslator.FromOle(cordelafilllinha)
                        ' The fill symbol's outline colour is shown in PictureBoxcolorarea, a
                        ' separate box from the fill colour.
                        PictureBoxcolorarea.BackColor = cor

                    Case MapObjectsLT2.SymbolTypeConstants.moLineSymbol


                        GroupBoxArea.Visible = False
                        GroupBoxText.Visible = False
                        GroupBoxPoint.Visible = False
                        Me.Text = msg(2)


                        Dim tamanholinha As Short = Symbol.Size
                        nudWeight.Value = tamanholinha

                        ' The line style number is used directly as the image index, so the image
                        ' list order has to match MapObjects' line style numbering.
                        ButtonStyle.ImageIndex = Symbol.Style

                        Dim cordelalinha As Integer
                        cordelalinha = Symbol.Color
                        cor = ColorTranslator.FromOle(cordelalinha)
                        PictureBoxcolorline.BackColor = cor

                        ' The sample picture shows whichever image ImageIndex selected just above.
                        pbSampleLine.Image = ButtonStyle.Image

                    Case MapObjectsLT2.SymbolTypeConstants.moPointSymbol

                        GroupBoxArea.Visible = False
                        GroupBoxLine.Visible = False
                        GroupBoxText.Visible = False
                        Me.Text = msg(3)


                        Dim tamanhodoponto As Short = Symbol.Size
                        ' Same Short narrowing and range rule as the fill and line sizes.
                        nudSizePoint.Value = tamanhodoponto

                        'vou buscar o styleIndex ao valor do Symbol.style
                        Buttonstylepoint.ImageIndex = Symbol.Style

                        pbSamplePoint.Image = Buttonstylepoint.Image


                        Dim cordeponto As Integer
                        cordeponto = Symbol.Color
                        cor = ColorTranslator.FromOle(cordeponto)
                        PictureBoxcolorpoint.BackColor = cor


                        Dim cordepontooutline As Integer
                        cordepontooutline = Symbol.OutlineColor
                        cor = ColorTranslator.FromOle(cordepontooutline)
                        PictureBoxoutlinecolorpoint.BackColor = cor

                        ' CInt rounds to the nearest integer, with halves going to even, so 45.5
                        ' becomes 46 and 44.5 becomes 44. The TrackBar throws if the result falls
                        ' outside its Minimum and Maximum.
                        tbRotation.Value = CInt(Symbol.Rotation)
                        ' The text box mirrors the rounded track bar value, not the raw rotation.
                        txtboxRotation.Text = tbRotation.Value


                        'necessário para que o viewpointfont não fique nulo
                        nomedafonte = Symbol.Font.Name
                        ' Together with nomedafonte, this keeps the glyph identity of a
                        ' character-marker point symbol.
                        caracterindex = Symbol.CharacterIndex

                        ' The outline flag is set last, after colours and rotation, and only for
                        ' point symbols in this branch.
                        cbOutlinePoint.Checked = Symbol.Outline

                End Select
            End If

        End If
        'fim da inicialização
    End Sub

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        ' True means an explicit Dispose, so the designer's container is released. On a finalizer
        ' call (false), only the base form cleans up.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always runs, whether or not components was created, so the base form releases its own
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

#End Region


End Class
