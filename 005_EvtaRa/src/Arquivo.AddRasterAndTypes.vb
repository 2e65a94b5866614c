' Loads a raster image as a map layer, reads one saved symbol back from the project's Jet
' database, and sets up the user messages, alongside record structures for layer, label and symbol
' settings. addRaster takes its settings from TemaCorrente and fills the next ptema slot of the
' target map form, adding legend icons and a global index. LerSymbol opens the .gmp file named by
' path and nomeArquivo, queries the Symbol table by map, layer and symbol index, and maps the
' columns by position onto a SymbolClass. iniciaMensagens fills msg with English defaults and
' traduz may overwrite them, so one must run before LerSymbol can report an error.
Imports MapObjectsLT2
Imports System.Data.OleDb
Partial Public Class Arquivo

    ''' <summary>
    ''' Returns True only when the image is valid and the map accepts it. On either failure it
    ''' returns False, and the new ImageLayerClass stays in the ptema slot with none of the settings
    ''' below applied.
    ''' </summary>
    Friend Function addRaster() As Boolean
        addRaster = False
        Dim ilayer As Integer = 0
        With mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice)
            ' The layer count taken before the add picks the ptema slot. With 3 layers already on
            ' the map, slot 3 is filled, so each successful add moves on to the next slot.
            ilayer = .Map1.Layers.Count

            .ptema(ilayer).pImagem = New ImageLayerClass

            CType(.ptema(ilayer).pImagem, IMoImageLayer).File = TemaCorrente.File_Path

            If CType(.ptema(ilayer).pImagem, IMoImageLayer).Valid Then
                If .Map1.Layers.Add(.ptema(ilayer).pImagem) Then
                    addRaster = True
                    'Definicao das caracteristicas
                    With .ptema(ilayer)
                        ' File_Path must contain a separator. With none, LastIndexOf gives -1 and
                        ' Substring throws. For example, "C:\maps\city.tif" gives "C:\maps".
                        .Path = TemaCorrente.File_Path.Substring(0, TemaCorrente.File_Path.LastIndexOfAny({"\"c, "/"c}))
                        .EscalaMax = TemaCorrente.EscalaMax
                        .EscalaMin = TemaCorrente.EscalaMin
                        .blnTema = TemaCorrente.blnTema
                        .blnTemaE = TemaCorrente.blnTemaE
                        .blnTemaV = TemaCorrente.blnTemaV
                        .blnLabel = TemaCorrente.blnLabel
                        .NomeLegenda = TemaCorrente.Nome_Legenda
                        .Tipo = "IMAGEM"
                        .Tipoprivilia = "IMAGEM"
                        CType(.pImagem, IMoImageLayer).Transparent = TemaCorrente.Transparent
                        ' CUInt needs a non-negative TransColor. A negative value raises
                        ' OverflowException, which this function does not catch, after the layer
                        ' is already on the map.
                        CType(.pImagem, IMoImageLayer).TransparentColor = CUInt(TemaCorrente.TransColor)
                        CType(.pImagem, IMoImageLayer).UpdateWhileDrawing = TemaCorrente.Update

                        Dim pSymbol As New SymbolClass
                        ' The same blank symbol is inserted twice. The call with False is stored
                        ' in Figura and the call with True in FiguraEscala.
                        .Figura = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Legenda1.InsertIcone(pSymbol, "IMAGEM", TipoTematico, False)
                        .FiguraEscala = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Legenda1.InsertIcone(pSymbol, "IMAGEM", TipoTematico, True)

                        .Rectangle = CType(.pImagem, IMoImageLayer).Extent
                        ' The shared counter advances only on a successful add. If it is 7 here,
                        ' this layer gets 7 and the next one gets 8.
                        .indiceGeral = indiceTemaGeral
                        indiceTemaGeral += 1
                    End With
                End If
            End If
        End With
    End Function

    Public Function LerSymbol(ByVal Indice_Tema As Integer, ByVal Indice_Mapa As Integer, ByVal Indice_Symbol As Integer) As Symbol
        ' The database file is always path plus "\" plus nomeArquivo plus ".gmp". Both must be set
        ' before the call.
        Dim str As String = path + "\" + nomeArquivo + ".gmp"
        Dim cn As New OleDbConnection
        Dim erro As String
        Dim pSymbol As Symbol = Nothing
        '  Conexão com origem dos dados 
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=" + str + ";" + _
                                            "Mode=Share Deny None;" + _
                                                    "Extended Properties="""";" + _
                                                    "Jet OLEDB:System database="""";" + _
                                                    "Jet OLEDB:Registry Path="""";" + _
                                                    "Jet OLEDB:Database Password="""";" + _
                                                    "Jet OLEDB:Engine Type=4;" + _
                                                    "Jet OLEDB:Database Locking Mode=0;" + _
                                                    "Jet OLEDB:Global Partial Bulk Ops=2;" + _
                                                    "Jet OLEDB:Global Bulk Transactions=1;" + _
                                                    "Jet OLEDB:New Database Password="""";" + _
                                                    "Jet OLEDB:Create System Database=False;" + _
                                                    "Jet OLEDB:Encrypt Database=False;" + _
                                                    "Jet OLEDB:Don't Copy Locale on Compact=False;" + _
                                                    "Jet OLEDB:Compact Without Replica Repair=False;" + _
                                                    "Jet OLEDB:SFP=False"

        Dim sql As String = "select * from Symbol where Indice_Mapa = @mapa and Indice_Tema = @tema and Indice_Symbol = @Symbol"

        Try
            Dim cm As New OleDbCommand(sql, cn)
            ' OleDb ignores parameter names and binds them by position, so the Add calls must
            ' follow the order of the placeholders in sql: map, then layer, then symbol.
            cm.Parameters.Add("@mapa", Indice_Mapa)
            cm.Parameters.Add("@tema", Indice_Tema)
            cm.Parameters.Add("@Symbol", Indice_Symbol)

            Dim da As New OleDbDataAdapter(cm)
            cn.Open()
            da.SelectCommand.ExecuteNonQuery()
            Dim ds As New DataSet
            da.Fill(ds, "Symbol")
            cn.Close()

            ' Only the first row is read, and columns are taken by ordinal, 3 to 12. The Symbol
            ' table's column order is therefore part of the file format.
            Dim linha As System.Data.DataRowCollection = ds.Tables("Symbol").Rows
            Dim coluna As System.Data.DataColumnCollection = ds.Tables("Symbol").Columns

            ' The symbol is created before any row is read. If the query returns no rows, linha(0)
            ' throws, the catch shows the error, and a default SymbolClass is returned. If opening
            ' or filling fails first, Nothing is returned.
            pSymbol = New SymbolClass
            With pSymbol
                .SymbolType = CType(CInt(linha(0).Item(coluna.Item(3))), SymbolTypeConstants)
                .Color = CUInt(linha(0).Item(coluna.Item(4)))

                .Size = CShort(linha(0).Item(coluna.Item(5)))
                .Style = CShort(linha(0).Item(coluna.Item(6)))

                ' Line symbols skip the outline columns 7 and 8, so those values are never read
                ' for them.
                If .SymbolType <> SymbolTypeConstants.moLineSymbol Then
                    .Outline = CBool(linha(0).Item(coluna.Item(7)))
                    .OutlineColor = CUInt(linha(0).Item(coluna.Item(8)))
                End If

                ' Only point symbols use columns 9 to 11. The font is built from its name alone
                ' and keeps the other StdFont defaults.
                If .SymbolType = SymbolTypeConstants.moPointSymbol Then
                    .Rotation = CDbl(linha(0).Item(coluna.Item(9)))
                    .CharacterIndex = CShort(linha(0).Item(coluna.Item(10)))

                    Dim pStdFont As New stdole.StdFont
                    pStdFont.Name = CStr(linha(0).Item(coluna.Item(11)))

                    .Font = pStdFont
                End If
                ' When Versao equals "1.0/2005", column 12 is not read and BreakMoment is reset to
                ' 0. For any other version the column must exist. BreakMoment is a field of this
                ' object, not of the returned symbol.
                If Versao <> "1.0/2005" Then
                    Me.BreakMoment = CDbl(linha(0).Item(coluna.Item(12)))
                Else
                    Me.BreakMoment = 0
                End If
            End With

        Catch ex As Exception
            ' The connection is closed here as well, so a failure after cn.Open does not leave it
            ' open. The cursor on frmPrincipal is also reset to the default.
            cn.Close()
            erro = ex.Message
            MessageBox.Show(erro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = System.Windows.Forms.Cursors.Default
        End Try

        Return pSymbol
    End Function


    ''' <summary>
    ''' Holds the settings of one layer. addRaster reads the same-named fields through TemaCorrente.
    ''' </summary>
    Public Structure Tema
        Dim Indice As Integer
        Dim indiceGeral As Long
        Dim tipo As String
        Dim File_Path As String
        Dim Transparent As Boolean
        Dim TransColor As Integer
        Dim Update As Boolean
        Dim EscalaMin As Double
        Dim EscalaMax As Double
        Dim blnTema As Boolean
        Dim blnTemaE As Boolean
        Dim blnTemaV As Boolean
        Dim blnLabel As Boolean
        Dim Nome_Legenda As String
        Dim Mapa_Indice As Integer
        Dim TipoPrivilia As String
        Dim TipoTematico As String
        Dim TipoRange As String
        Dim Ativo As Boolean
        Dim StringQuery As String
        Dim CampoTematico As String
        Dim Conexao As Integer

    End Structure

    Public Structure statusTema
        Dim indiceMapa As Integer
        Dim indiceTema As Integer
        Dim indiceTemaGeral As Long
        Dim nome As String
        Dim file As String
        Dim status As Boolean
    End Structure

    Public Structure Tematico
        Dim Indice_Tema As Integer
        Dim Indice_Mapa As Integer
        Dim Conta As Double
    End Structure
    ''' <summary>
    ''' Stores colors as separate R, G and B bytes, whereas LerSymbol reads a symbol's color as one
    ''' packed value.
    ''' </summary>
    Public Structure PTema
        Dim Indice_Tema As Integer
        Dim Indice_Mapa As Integer
        Dim ColorR As Byte
        Dim ColorG As Byte
        Dim ColorB As Byte
        Dim OutlineColorR As Byte
        Dim OutlineColorG As Byte
        Dim OutlineColorB As Byte
        Dim Size As Integer
        Dim Style As Integer
        Dim SymbolType As Integer
        Dim Outline As Boolean
        Dim Rotation As Integer
        Dim FonteName As String
        Dim Character As Integer
    End Structure

    ''' <summary>
    ''' Label settings for one layer of one map, keyed like the other records by Indice_Tema and
    ''' Indice_Mapa, with mask and font colors split into bytes.
    ''' </summary>
    Public Structure PLabel
        Dim Indice_Tema As Integer
        Dim Indice_Mapa As Integer
        Dim Nome_Fonte As String
        Dim Size_Fonte As Double
        Dim Campo_Ativo As String
        Dim DrawBackground As Boolean
        Dim AllowDuplicate As Boolean
        Dim MaskLabel As Boolean
        Dim PlaceAbove As Boolean
        Dim PlaceBelow As Boolean
        Dim PlaceOn As Boolean
        Dim ColorMaskR As Byte
        Dim ColorMaskG As Byte
        Dim ColorMaskB As Byte
        Dim AligmentV As Byte
        Dim AligmentH As Byte
        Dim FontColorR As Byte
        Dim FontColorG As Byte
        Dim FontColorB As Byte
        Dim Height As Double
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim Strike As Boolean
        Dim Underline As Boolean
    End Structure

    Public Structure LabelRender
        Dim Indice_Tema As Integer
        Dim Indice_Mapa As Integer
        Dim Fonte As String
        Dim Color As Integer
        Dim Height As Double
        Dim Rotation As Integer
        Dim Horizontal As Integer
        Dim Vertical As Integer
        Dim Allow As Boolean
        Dim Flip As Boolean
        Dim Splined As Boolean
        Dim Draw As Boolean
        Dim Field As String
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim Strike As Boolean
        Dim Underline As Boolean
        Dim Size As Decimal
    End Structure

    Public Structure Dot
        Dim Indice_Tema As Integer
        Dim Indice_Mapa As Integer
        Dim DotColor As Double
        Dim DotSize As Integer
        Dim DotValue As Double
    End Structure

    ''' <summary>
    ''' Sets the English defaults for msg(0) to msg(12). Other methods show these by index, as
    ''' LerSymbol does with msg(1), so each index must keep its meaning.
    ''' </summary>
    Public Sub iniciaMensagens()
        Me.msg(0) = "Error in the file recording"
        Me.msg(1) = "Error in the file reading"
        Me.msg(2) = "The file version is not compatible"
        Me.msg(3) = "The path "
        Me.msg(4) = " don´t have ShapeFiles. Do you want to change the path of the connection?"
        Me.msg(5) = " was not found. Do you want to change the path of the connection?"
        Me.msg(6) = "Path: "
        Me.msg(7) = " Name: "
        Me.msg(8) = "Cannot open file: "
        Me.msg(9) = "Cannot open Image: "
        Me.msg(10) = "The query expression you definied returned more than 32767 features."
        Me.msg(11) = "The query expression you definied returned no values."

        Me.msg(12) = "It was not possible to load Data Window "


    End Sub

    ''' <summary>
    ''' When the translation table loads (.ok), row i of its first column replaces msg(i) for i from
    ''' 0 to 12. The table therefore needs at least 13 rows in the same order as iniciaMensagens. If
    ''' it does not load, the current texts stay.
    ''' </summary>
    Public Sub traduz()
        Dim t As New Traducao(1)
        With t
            If .ok Then
                ' Item returns an Object that is converted to String on assignment.
                msg(0) = .Linhas(0).Item(.coluna(0))
                msg(1) = .Linhas(1).Item(.coluna(0))
                msg(2) = .Linhas(2).Item(.coluna(0))
                msg(3) = .Linhas(3).Item(.coluna(0))
                msg(4) = .Linhas(4).Item(.coluna(0))
                msg(5) = .Linhas(5).Item(.coluna(0))
                msg(6) = .Linhas(6).Item(.coluna(0))
                msg(7) = .Linhas(7).Item(.coluna(0))
                msg(8) = .Linhas(8).Item(.coluna(0))
                msg(9) = .Linhas(9).Item(.coluna(0))
                msg(10) = .Linhas(10).Item(.coluna(0))
                msg(11) = .Linhas(11).Item(.coluna(0))
                msg(12) = .Linhas(12).Item(.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
End Class
