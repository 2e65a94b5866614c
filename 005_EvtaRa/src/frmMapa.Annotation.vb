' Manages text annotations on the map. themeAnnotation asks the user for a field, then builds one
' labelAnn per record of the active layer and appends it to arrayLabelAnn. modificaAnn and the
' lbDel and lbEdit labels change or remove entries in that list. Both change paths set addAnn and
' clear annSelec before redrawing layer 0, and annIndice must point at the entry being deleted.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports System
Imports Microsoft.Win32.Registry
Imports System.Windows.Forms
Imports System.Drawing
Imports MapObjectsLT2

Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-layer state held in ptema. When Tipoprivilia is "QUERY", themeAnnotation reads records
    ''' from RecordsQuery instead of the layer's own Records.
    ''' </summary>
    Structure Tema
        Dim pTema As MapLayer
        Dim pImagem As ImageLayer
        Dim pLabel As LabelPlacer
        Dim pLabelRender As LabelRenderer
        Dim pFont As stdole.StdFont
        Dim pfoonte As System.Drawing.Font
        Dim blnTema As Boolean
        Dim blnTemaV As Boolean
        Dim blnTemaE As Boolean
        Dim blnLabel As Boolean
        Dim EscalaMin As Double
        Dim EscalaMax As Double
        Dim LegIndice As Integer
        Dim Nomeconta As String
        Dim NomeLegenda As String
        Dim Tipo As String
        Dim Tipoprivilia As String
        Dim TipoTematico As String
        Dim TipoRange As String
        Dim StringQuery As String
        Dim RecordsQuery As Recordset
        Dim CampoTematico As String
        Dim Figura As System.Drawing.Bitmap
        Dim FiguraEscala As System.Drawing.Bitmap
        Dim Path As String
        Dim Ativo As Boolean
        Dim Rectangle As MapObjectsLT2.Rectangle
        Dim Conexao As Integer
        Dim nudMax As Integer
        Dim indiceGeral As Long
    End Structure

    ''' <summary>
    ''' One annotation: its text, its own TextSymbol and the map point it is anchored to.
    ''' </summary>
    Structure labelAnn
        Dim texto As String
        Dim symbol As TextSymbol
        Dim ponto As MapObjectsLT2.Point
    End Structure

    Structure rectEnvolvente
        Dim nome As String
        Dim rect As MapObjectsLT2.Rectangle
    End Structure

    ''' <summary>
    ''' Requires TemaAtivo &gt;= 0, otherwise it only shows msg(7). Adds one annotation per record
    ''' of the active layer, using the text of the field chosen in frmCampos.
    ''' </summary>
    Public Sub themeAnnotation()
        If TemaAtivo < 0 Then
            MsgBox(msg(7), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim frmCampos As New frmCampos(ptema(TemaAtivo).pTema)
        frmCampos.indice = indice
        frmCampos.TemaAtivo = TemaAtivo
        frmCampos.ShowDialog()


        ' A cancelled dialog leaves CampoSelecionado unchanged and adds nothing.
        If frmCampos.ok = False Then
            frmCampos = Nothing
            Exit Sub
        Else
            CampoSelecionado = frmCampos.cbCampo.Text
            frmCampos = Nothing
        End If

        If CampoSelecionado <> "" Then
            If TemaAtivo > -1 Then
                ' Only image layers are excluded, because any "TEXTO" layer already passes the
                ' first test.
                If ptema(TemaAtivo).Tipo <> "IMAGEM" Or ptema(TemaAtivo).Tipo = "TEXTO" Then
                    ' A hidden layer produces no annotations and no message.
                    If ptema(TemaAtivo).pTema.Visible = True Then
                        Dim pRecords As Recordset
                        Dim nrRegs As Integer

                        If ptema(TemaAtivo).Tipoprivilia = "QUERY" Then
                            pRecords = ptema(TemaAtivo).RecordsQuery

                            ' Rewinds the stored query recordset so that a pass which left it at
                            ' EOF does not yield an empty loop.
                            pRecords.MoveFirst()
                            nrRegs = pRecords.Count

                            While pRecords.EOF = False
                                shpzoom = pRecords.Fields.Item("Shape").Value
                                Dim texto As String = CStr(pRecords.Fields.Item(CampoSelecionado).ValueAsString)

                                Dim labelAnn As labelAnn

                                labelAnn.texto = texto

                                ' A shape of type 21 is used directly as the anchor point. Any
                                ' other shape is anchored at the center of its extent, so an
                                ' extent from (0,0) to (10,4) gives (5,2).
                                If shpzoom.shapeType = 21 Then
                                    labelAnn.ponto = shpzoom
                                Else
                                    labelAnn.ponto = shpzoom.Extent.Center()
                                End If

                                ' Each label gets a new TextSymbol with the current settings
                                ' copied property by property, so it does not share the
                                ' symbolThemeAnn object itself.
                                labelAnn.symbol = New TextSymbol
                                labelAnn.symbol.Color = symbolThemeAnn.Color
                                labelAnn.symbol.Fitted = symbolThemeAnn.Fitted
                                labelAnn.symbol.Font = symbolThemeAnn.Font
                                labelAnn.symbol.Height = symbolThemeAnn.Height
                                labelAnn.symbol.HorizontalAlignment = symbolThemeAnn.HorizontalAlignment
                                labelAnn.symbol.Rotation = symbolThemeAnn.Rotation
                                labelAnn.symbol.VerticalAlignment = symbolThemeAnn.VerticalAlignment

                                arrayLabelAnn.Add(labelAnn)
                                ' Add stores a copy of the structure. The reset clears the loop
                                ' variable, which VB does not reinitialize on each pass.
                                labelAnn = New labelAnn

                                pRecords.MoveNext()
                            End While
                        Else
                            pRecords = ptema(TemaAtivo).pTema.Records

                            pRecords.MoveFirst()
                            nrRegs = pRecords.Count

                            While pRecords.EOF = False

                                shpzoom = pRecords.Fields.Item("Shape").Value

                                Dim texto As String = pRecords.Fields.Item(CampoSelecionado).ValueAsString
                                Dim labelAnn As labelAnn
                                labelAnn.texto = texto

                                If shpzoom.shapeType = 21 Then
                                    labelAnn.ponto = shpzoom
                                Else
                                    labelAnn.ponto = shpzoom.Extent.Center()
                                End If

                                labelAnn.symbol = New TextSymbol
                                labelAnn.symbol.Color = symbolThemeAnn.Color
                                labelAnn.symbol.Fitted = symbolThemeAnn.Fitted
                                labelAnn.symbol.Font = symbolThemeAnn.Font
                                labelAnn.symbol.Height = symbolThemeAnn.Height
                                labelAnn.symbol.HorizontalAlignment = symbolThemeAnn.HorizontalAlignment
                                labelAnn.symbol.Rotation = symbolThemeAnn.Rotation
                                labelAnn.symbol.VerticalAlignment = symbolThemeAnn.VerticalAlignment

                                arrayLabelAnn.Add(labelAnn)
                                labelAnn = New labelAnn

                                pRecords.MoveNext()
                            End While
                        End If

                        ' Redraws layer 0 and marks the workspace as modified so that saving is
                        ' offered.
                        Map1.RefreshLayer(0)
                        mdlGlobal.Arquivo.salvarsimnao = True
                        Me.frmPrincipal.mnbSaveWorkspace.Enabled = True
                    End If
                End If
            Else
                MsgBox(msg(7), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        End If

    End Sub
    ''' <summary>
    ''' Opens frmStandard modally for this map's index.
    ''' </summary>
    Public Sub standard()
        Dim frmstandard As New frmStandard
        Dim i As Integer
        frmstandard.indice = indice
        frmstandard.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only switches the pointer and sets strMapaAcao to "APP". Nothing is removed here.
    ''' </summary>
    Public Sub apaga()
        Map1.MousePointer = MapObjectsLT2.MousePointerConstants.moArrowQuestion
        strMapaAcao = "APP"
    End Sub
    ''' <summary>
    ''' indiceAnn must be a valid index into arrayLabelAnn. The structure is copied out, changed and
    ''' written back, because changing the copy alone would leave the list untouched.
    ''' </summary>
    Public Sub modificaAnn(ByVal indiceAnn As Integer, ByVal texto As String)
        Dim labelAnn As labelAnn
        labelAnn = arrayLabelAnn.Item(indiceAnn)
        labelAnn.texto = texto
        arrayLabelAnn.Item(indiceAnn) = labelAnn
        labelAnn = New labelAnn
        addAnn = True
        Map1.RefreshLayer(0)
        ' annSelec is cleared so that no stale entry is highlighted after the refresh.
        annSelec.symbol = Nothing 'para não realçar pois não é indice de arrayann

    End Sub

    ''' <summary>
    ''' Removes the entry at annIndice. Later entries shift down by one, so the selection is cleared
    ''' before redrawing through the form registered at indice.
    ''' </summary>
    Private Sub lbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbDel.Click
        arrayLabelAnn.RemoveAt(annIndice)
        lbDel.Visible = False
        lbEdit.Visible = False
        mdlGlobal.frmMapa(indice).addAnn = True
        mdlGlobal.frmMapa(indice).annSelec = Nothing
        mdlGlobal.frmMapa(indice).Map1.RefreshLayer(0)
    End Sub

    ''' <summary>
    ''' Only reveals txtTexto for editing and hides the edit label.
    ''' </summary>
    Private Sub lbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbEdit.Click
        txtTexto.Visible = True
        lbEdit.Visible = False
    End Sub


End Class
