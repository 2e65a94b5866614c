' Reads a saved map project's settings from an OLE DB database and applies them to the running
' program. Three kinds of data are handled: label, renderer, dot and thematic settings go into the
' "Corrente" fields; zoom, radius, legend and scale go onto the open map forms; and data grid
' windows are rebuilt. Every reader opens the passed connection, fills a DataSet with one table,
' closes the connection and reads the fields by column position, so each table's column order must
' match the indices used. The connection must be closed on entry, because every method calls Open
' on it. On any error the method shows the message titled msg(1), resets the cursor and stops, and
' whatever was assigned before the failure stays.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Collections
Imports MapObjectsLT2

Partial Public Class Arquivo

#Region "Variáveis Globais"

#End Region

#Region "Funções Privadas"

    ''' <summary>
    ''' Loads the PLabel row for one map/theme pair into PLabelCorrente. Only Row(0) is used, so any
    ''' further matching rows are ignored. If no row matches, Row(0) throws, the catch shows the
    ''' error, and PLabelCorrente keeps its previous values.
    ''' </summary>
    Private Sub LerPLabel(ByVal conBDProp As OleDbConnection, ByVal Indice_tema As Integer, ByVal Indice_mapa As Integer)

        Dim sqlPLabel As String = "select * from PLabel where Indice_Mapa = @mapa and Indice_Tema = @tema"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlPLabel, conBDProp)
            ' OleDb binds parameters by position, not by name, so the Add order must follow the
            ' placeholder order in the SQL: @mapa first, then @tema.
            cmdProp.Parameters.Add("@mapa", Indice_mapa)
            cmdProp.Parameters.Add("@tema", Indice_tema)
            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            ' The connection stays open across this call and Fill. Fill leaves an already open
            ' connection open, so the Close below is what releases it.
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "PLabel")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection


            Row = ds.Tables("PLabel").Rows
            Columns = ds.Tables("PLabel").Columns

            ' Fields are read by ordinal: columns 0 to 23 must be in exactly this order. A NULL in
            ' any column makes its conversion throw, and the rest of the row is abandoned. For
            ' example, a NULL in column 11 leaves PlaceOn and the earlier fields updated, while
            ' the mask and font colours keep their old values.
            Me.PLabelCorrente.Indice_Tema = CInt(Row(0).Item(Columns.Item(0)))
            Me.PLabelCorrente.Indice_Mapa = CInt(Row(0).Item(Columns.Item(1)))
            Me.PLabelCorrente.Nome_Fonte = CStr(Row(0).Item(Columns.Item(2)))
            Me.PLabelCorrente.Size_Fonte = CDbl(Row(0).Item(Columns.Item(3)))
            Me.PLabelCorrente.Campo_Ativo = CStr(Row(0).Item(Columns.Item(4)))
            Me.PLabelCorrente.DrawBackground = CBool(Row(0).Item(Columns.Item(5)))
            Me.PLabelCorrente.AllowDuplicate = CBool(Row(0).Item(Columns.Item(6)))
            Me.PLabelCorrente.MaskLabel = CBool(Row(0).Item(Columns.Item(7)))
            Me.PLabelCorrente.PlaceAbove = CBool(Row(0).Item(Columns.Item(8)))
            Me.PLabelCorrente.PlaceBelow = CBool(Row(0).Item(Columns.Item(9)))
            Me.PLabelCorrente.PlaceOn = CBool(Row(0).Item(Columns.Item(10)))
            ' CByte throws OverflowException for any value outside 0 to 255, so a stored 256
            ' aborts the remaining assignments.
            Me.PLabelCorrente.ColorMaskR = CByte(Row(0).Item(Columns.Item(11)))
            Me.PLabelCorrente.ColorMaskG = CByte(Row(0).Item(Columns.Item(12)))
            Me.PLabelCorrente.ColorMaskB = CByte(Row(0).Item(Columns.Item(13)))
            Me.PLabelCorrente.AligmentV = CByte((Row(0).Item(Columns.Item(14))))
            Me.PLabelCorrente.AligmentH = CByte((Row(0).Item(Columns.Item(15))))
            Me.PLabelCorrente.FontColorR = CByte((Row(0).Item(Columns.Item(16))))
            Me.PLabelCorrente.FontColorG = CByte((Row(0).Item(Columns.Item(17))))
            Me.PLabelCorrente.FontColorB = CByte((Row(0).Item(Columns.Item(18))))
            Me.PLabelCorrente.Height = CDbl((Row(0).Item(Columns.Item(19))))
            Me.PLabelCorrente.Bold = CBool((Row(0).Item(Columns.Item(20))))
            Me.PLabelCorrente.Italic = CBool((Row(0).Item(Columns.Item(21))))
            Me.PLabelCorrente.Strike = CBool((Row(0).Item(Columns.Item(22))))
            Me.PLabelCorrente.Underline = CBool((Row(0).Item(Columns.Item(23))))

        Catch ex As System.Exception

            ' Calling Close on a connection that is already closed does nothing, so this is
            ' harmless whether the failure came before or after the Close in the Try.
            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Same read pattern as LerPLabel, here into LabelRenderCorrente, with columns 0 to 17 taken by
    ''' position from the first matching LabelRender row.
    ''' </summary>
    Private Sub LerLabelRender(ByVal conBDProp As OleDbConnection, ByVal Indice_tema As Integer, ByVal Indice_mapa As Integer)

        Dim sqlLabelRender As String = "select * from LabelRender where Indice_Mapa = @mapa and Indice_Tema = @tema"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlLabelRender, conBDProp)
            cmdProp.Parameters.Add("@mapa", Indice_mapa)
            cmdProp.Parameters.Add("@tema", Indice_tema)
            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "LabelRender")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection


            Row = ds.Tables("LabelRender").Rows
            Columns = ds.Tables("LabelRender").Columns

            Me.LabelRenderCorrente.Indice_Tema = CInt(Row(0).Item(Columns.Item(0)))
            Me.LabelRenderCorrente.Indice_Mapa = CInt(Row(0).Item(Columns.Item(1)))
            Me.LabelRenderCorrente.Fonte = CStr(Row(0).Item(Columns.Item(2)))
            ' Here the colour is one integer column, unlike the separate R, G and B byte columns
            ' in PLabel.
            Me.LabelRenderCorrente.Color = CInt(Row(0).Item(Columns.Item(3)))
            Me.LabelRenderCorrente.Height = CDbl(Row(0).Item(Columns.Item(4)))
            Me.LabelRenderCorrente.Rotation = CInt(Row(0).Item(Columns.Item(5)))
            Me.LabelRenderCorrente.Horizontal = CInt(Row(0).Item(Columns.Item(6)))
            Me.LabelRenderCorrente.Vertical = CInt(Row(0).Item(Columns.Item(7)))
            Me.LabelRenderCorrente.Allow = CBool(Row(0).Item(Columns.Item(8)))
            Me.LabelRenderCorrente.Flip = CBool(Row(0).Item(Columns.Item(9)))
            Me.LabelRenderCorrente.Splined = CBool(Row(0).Item(Columns.Item(10)))
            Me.LabelRenderCorrente.Draw = CBool(Row(0).Item(Columns.Item(11)))
            Me.LabelRenderCorrente.Field = CStr(Row(0).Item(Columns.Item(12)))
            Me.LabelRenderCorrente.Bold = CBool((Row(0).Item(Columns.Item(13))))
            Me.LabelRenderCorrente.Italic = CBool((Row(0).Item(Columns.Item(14))))
            Me.LabelRenderCorrente.Strike = CBool((Row(0).Item(Columns.Item(15))))
            Me.LabelRenderCorrente.Underline = CBool((Row(0).Item(Columns.Item(16))))
            ' Size is converted with CDec, while Height above uses CDbl, so the two columns are
            ' not interchangeable.
            Me.LabelRenderCorrente.Size = (CDec((Row(0).Item(Columns.Item(17)))))

        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Copies the five Dot columns of the first row matching the map/theme pair into DotCorrente.
    ''' No row, or a NULL value, leads to the error path.
    ''' </summary>
    Private Sub LerDot(ByVal conBDProp As OleDbConnection, ByVal Indice_tema As Integer, ByVal Indice_mapa As Integer)

        Dim sqlDot As String = "select * from Dot where Indice_Mapa = @mapa and Indice_Tema = @tema"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlDot, conBDProp)
            cmdProp.Parameters.Add("@mapa", Indice_mapa)
            cmdProp.Parameters.Add("@tema", Indice_tema)
            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "Dot")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection


            Row = ds.Tables("Dot").Rows
            Columns = ds.Tables("Dot").Columns

            Me.DotCorrente.Indice_Tema = CInt(Row(0).Item(Columns.Item(0)))
            Me.DotCorrente.Indice_Mapa = CInt(Row(0).Item(Columns.Item(1)))
            ' DotColor is converted as a Double. The next two fields use CInt and CDbl.
            Me.DotCorrente.DotColor = CDbl(Row(0).Item(Columns.Item(2)))
            Me.DotCorrente.DotSize = CInt(Row(0).Item(Columns.Item(3)))
            Me.DotCorrente.DotValue = CDbl(Row(0).Item(Columns.Item(4)))

        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Reads the Tematico row for the map/theme pair; only its third column, Conta, carries data
    ''' beyond the two keys.
    ''' </summary>
    Private Sub LerTematico(ByVal conBDProp As OleDbConnection, ByVal Indice_tema As Integer, ByVal Indice_mapa As Integer)

        Dim sqlTematico As String = "select * from Tematico where Indice_Mapa = @mapa and Indice_Tema = @tema"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlTematico, conBDProp)
            cmdProp.Parameters.Add("@mapa", Indice_mapa)
            cmdProp.Parameters.Add("@tema", Indice_tema)
            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "Tematico")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection


            Row = ds.Tables("Tematico").Rows
            Columns = ds.Tables("Tematico").Columns

            Me.TematicoCorrente.Indice_Tema = CInt(Row(0).Item(Columns.Item(0)))
            Me.TematicoCorrente.Indice_Mapa = CInt(Row(0).Item(Columns.Item(1)))
            Me.TematicoCorrente.Conta = CDbl(Row(0).Item(Columns.Item(2)))

        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Applies every Zoom row as a map extent. Row i goes to mdlGlobal.frmMapa(i), and column 0 is
    ''' skipped. The query has no ORDER BY, so the pairing relies on the order in which the provider
    ''' returns rows.
    ''' </summary>
    Private Sub LerZoom(ByVal conBDProp As OleDbConnection)

        Dim sqlZoom As String = "select * from Zoom"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlZoom, conBDProp)

            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "Zoom")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection
            Dim Count As Integer
            Dim i As Integer

            Row = ds.Tables("Zoom").Rows
            Columns = ds.Tables("Zoom").Columns
            Count = Row.Count

            ' With more Zoom rows than map forms, frmMapa(i) fails at the first extra row; the
            ' maps before it have already been updated.
            For i = 0 To Count - 1
                ' A new Rectangle is built for each row. After the loop, Me.zoom holds the last
                ' row's rectangle.
                Me.zoom = New MapObjectsLT2.Rectangle
                Me.zoom.Top = CDbl(Row(i).Item(Columns.Item(1)))
                Me.zoom.Left = CDbl(Row(i).Item(Columns.Item(2)))
                Me.zoom.Right = CDbl(Row(i).Item(Columns.Item(3)))
                Me.zoom.Bottom = CDbl(Row(i).Item(Columns.Item(4)))

                mdlGlobal.frmMapa(i).Map1.Extent = Me.zoom
            Next
        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the saved data grid windows. For each Dados row, the ID in column 2 is looked up in
    ''' arrayStatusTemas. If the matching theme's status is true, a frmDados child window is created
    ''' and configured from that theme and from the row. Otherwise the name in column 12 is added to
    ''' lista.
    ''' </summary>
    Private Sub LerTabelaDados(ByVal conBDProp As OleDbConnection)

        Dim sqlDados As String = "select * from Dados"
        Dim erro As String
        Dim vcomDados As OleDbDataAdapter
        Dim cmDados As OleDbCommand
        Dim Columns As DataColumnCollection

        Dim Count As Integer
        Dim i As Integer
        Dim ds As DataSet
        Dim Rows As DataRowCollection
        Dim L As Boolean
        Dim ID As Long
        Dim F As Integer
        Dim status As Boolean
        Dim firstTime As Boolean
        Dim indTema As Integer
        Dim aux As statusTema
        Dim stiloGrid As Integer


        Try

            cmDados = New OleDbCommand(sqlDados, conBDProp)
            vcomDados = New OleDbDataAdapter(cmDados)
            conBDProp.Open()
            vcomDados.SelectCommand.ExecuteNonQuery()
            ds = New DataSet
            vcomDados.Fill(ds, "Dados")
            conBDProp.Close()

            Rows = ds.Tables("Dados").Rows
            Columns = ds.Tables("Dados").Columns
            Count = Rows.Count
            For i = 0 To Count - 1

                indTema = CInt(Rows(i).Item(Columns.Item(0)))
                F = CInt(Rows(i).Item(Columns.Item(1)))
                ID = CLng(Rows(i).Item(Columns.Item(2)))
                stiloGrid = CInt(Rows(i).Item(Columns.Item(3)))
                L = CBool(Rows(i).Item(Columns.Item(4)))
                firstTime = CBool(Rows(i).Item(Columns.Item(5)))
                status = CBool(Rows(i).Item(Columns.Item(6)))
                Dim aparece As Boolean = False
                Dim k As Integer
                ' This is a linear search, and the first entry with a matching indiceTemaGeral
                ' wins. If the list is empty or no entry matches, aparece stays False and the row
                ' is skipped.
                For k = 0 To arrayStatusTemas.Count - 1
                    aux = arrayStatusTemas.Item(k)
                    If aux.indiceTemaGeral = ID Then
                        aparece = aux.status
                        Exit For
                    End If
                Next


                ' aux is only trusted here because aparece can be True only after the Exit For,
                ' which leaves aux as the matching entry.
                If aparece Then


                    Dim frmDados As frmDados
                    frmDados = New frmDados(frmPrincipal)
                    ' indiceMapa and indiceTema from the matched entry are used directly as
                    ' indices into frmMapa and ptema. An out-of-range value throws, and the loop
                    ' stops at this row.
                    frmDados.file = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).pTema.File
                    frmDados.nome = CStr(Rows(i).Item(Columns.Item(12)))
                    frmDados.tipoPrivilia = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).Tipoprivilia
                    ' The query string is copied only for themes whose Tipoprivilia is "QUERY";
                    ' any other type leaves frmDados.query unset.
                    If frmDados.tipoPrivilia = "QUERY" Then
                        frmDados.query = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).StringQuery
                    End If
                    frmDados.MdiParent = frmPrincipal
                    frmDados.Width = CInt(Rows(i).Item(Columns.Item(7)))
                    frmDados.Height = CInt(Rows(i).Item(Columns.Item(8)))
                    ' Manual start position makes Windows honour the saved Left and Top instead of
                    ' placing the window itself.
                    frmDados.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                    frmDados.Left = CInt(Rows(i).Item(Columns.Item(9)))
                    frmDados.Top = CInt(Rows(i).Item(Columns.Item(10)))
                    frmDados.Text = frmDados.nome
                    frmDados.temaRelacionado = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).NomeLegenda
                    frmDados.pathRelacionado = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).Path
                    frmDados.indiceMapa = aux.indiceMapa
                    frmDados.indiceTema = aux.indiceTema


                    ' The saved flags and grid style are passed to aplicacao before the window is
                    ' shown.
                    frmDados.aplicacao(L, firstTime, stiloGrid, status)
                    ' contadados is shared across calls and advances only for windows actually
                    ' opened. Skipped rows therefore leave no gap: if rows 0 and 2 open, they get
                    ' consecutive indices.
                    frmDados.indice = contadados
                    contadados = contadados + 1
                    frmDados.indiceTemaGeral = mdlGlobal.frmMapa(aux.indiceMapa).ptema(aux.indiceTema).indiceGeral
                    pDados.Add(frmDados)
                    frmDados.Show()
                    frmDados.stiloGrid = stiloGrid


                    ' The Dados row position i, not the ID, is the key into colunasDados. Saved
                    ' column lists therefore stay tied to the order of rows in Dados. The
                    ' connection was closed after the Fill above, so the nested Open succeeds.
                    Dim newColumns As ArrayList = LercolunasDados(conBDProp, i)
                    ' LercolunasDados returns Nothing when its read fails before the list is
                    ' created; in that case the window keeps its default columns.
                    If Not newColumns Is Nothing Then
                        frmDados.aplicacaoColunas(newColumns)
                    End If
                    ' Column 11 is converted with CInt and assigned to the FormWindowState
                    ' property: 0 is normal, 1 minimized and 2 maximized. It is applied last,
                    ' after the window is shown and its columns are set.
                    frmDados.WindowState = CInt(Rows(i).Item(Columns.Item(11)))

                Else
                    ' Rows whose theme is not active are not opened; they are reported through
                    ' lista, prefixed with msg(12).
                    lista.Add(Me.msg(12) & " " & Rows(i).Item(Columns.Item(12)))
                End If

            Next

        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Returns the values of column 2 from every colunasDados row with the given indice, in the
    ''' order the table returns them. An empty list means no rows matched. Nothing means the read
    ''' failed before the list was created. Unlike the other readers, the error path does not exit,
    ''' so execution falls through to the Return.
    ''' </summary>
    Private Function LercolunasDados(ByVal conBDProp As OleDbConnection, ByVal indice As Integer) As ArrayList

        Dim erro As String
        Dim colunas As ArrayList
        Dim sqlColunas As String = "select * from colunasDados where indice = @indice"
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlColunas, conBDProp)
            cmdProp.Parameters.Add("@indice", indice)
            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "colunasDados")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection
            Dim Count As Integer
            Dim i As Integer

            Row = ds.Tables("colunasDados").Rows
            Columns = ds.Tables("colunasDados").Columns
            Count = Row.Count

            colunas = New ArrayList
            ' Values are added as raw objects without conversion, so NULLs arrive in the list as
            ' DBNull.
            For i = 0 To Count - 1
                colunas.Add(Row(i).Item(Columns.Item(2)))
            Next
        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default

        End Try

        Return colunas

    End Function

    ''' <summary>
    ''' Restores saved radius ellipses, pairing row i with mdlGlobal.frmMapa(i) as in LerZoom.
    ''' </summary>
    Private Sub LerRadius(ByVal conBDProp As OleDbConnection)

        Dim sqlRadius As String = "select * from Radius"
        Dim erro As String
        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlRadius, conBDProp)

            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "Radius")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection
            Dim Count As Integer
            Dim i As Integer

            Row = ds.Tables("Radius").Rows
            Columns = ds.Tables("Radius").Columns
            Count = Row.Count

            For i = 0 To Count - 1
                ' Only rows whose column 5 is true replace the map's Raio with a new EllipseClass
                ' built from columns 1 to 4. Other rows leave that map's Raio as it was.
                If CBool(Row(i).Item(Columns.Item(5))) Then
                    mdlGlobal.frmMapa(i).Raio = New EllipseClass
                    mdlGlobal.frmMapa(i).Raio.Top = CDbl(Row(i).Item(Columns.Item(1)))
                    mdlGlobal.frmMapa(i).Raio.Left = CDbl(Row(i).Item(Columns.Item(2)))
                    mdlGlobal.frmMapa(i).Raio.Right = CDbl(Row(i).Item(Columns.Item(3)))
                    mdlGlobal.frmMapa(i).Raio.Bottom = CDbl(Row(i).Item(Columns.Item(4)))
                End If
            Next
        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Restores the legend position and visibility for each map, pairing row i with
    ''' mdlGlobal.frmMapa(i).
    ''' </summary>
    Private Sub LerLegenda(ByVal conBDProp As OleDbConnection)

        Dim sqlLegenda As String = "select * from Legenda"
        Dim erro As String
        Dim vcomDados As OleDbDataAdapter
        Dim cmDados As OleDbCommand
        Dim Columns As DataColumnCollection

        Dim Count As Integer
        Dim i As Integer
        Dim ds As DataSet
        Dim Rows As DataRowCollection
        Dim L As System.Drawing.Point

        Try

            cmDados = New OleDbCommand(sqlLegenda, conBDProp)
            vcomDados = New OleDbDataAdapter(cmDados)
            conBDProp.Open()
            vcomDados.SelectCommand.ExecuteNonQuery()
            ds = New DataSet
            vcomDados.Fill(ds, "Legenda")
            conBDProp.Close()

            Rows = ds.Tables("Legenda").Rows
            Columns = ds.Tables("Legenda").Columns
            Count = Rows.Count

            For i = 0 To Count - 1
                ' Point is a structure, so L is copied into each Location. Reusing the one
                ' variable across rows does not link the maps' legends together.
                With L

                    .X = CInt(Rows(i).Item(Columns.Item(1)))
                    .Y = CInt(Rows(i).Item(Columns.Item(2)))
                End With


                mdlGlobal.frmMapa(i).Legenda1.Location = L
                mdlGlobal.frmMapa(i).LabelLegenda.Location = L
                ' Column 3 drives four controls together: the legend, its label and both menu
                ' check marks. This keeps the menus consistent with what is visible.
                mdlGlobal.frmMapa(i).Legenda1.Visible = CBool(Rows(i).Item(Columns.Item(3)))
                mdlGlobal.frmMapa(i).LabelLegenda.Visible = CBool(Rows(i).Item(Columns.Item(3)))
                mdlGlobal.frmMapa(i).mnLegend.Checked = CBool(Rows(i).Item(Columns.Item(3)))
                mdlGlobal.frmMapa(i).mnLegendCC.Checked = CBool(Rows(i).Item(Columns.Item(3)))
            Next

        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Restores the scale panel position and visibility per map, with row i applied to
    ''' mdlGlobal.frmMapa(i). Column 3 sets the panel's visibility and both menu check marks at
    ''' once.
    ''' </summary>
    Private Sub LerEscala(ByVal conBDProp As OleDbConnection)

        Dim sqlEscala As String = "select * from Escala"
        Dim erro As String

        Try

            Dim cmdProp As New OleDb.OleDbCommand(sqlEscala, conBDProp)

            Dim dapProp As New OleDb.OleDbDataAdapter(cmdProp)

            conBDProp.Open()
            dapProp.SelectCommand.ExecuteNonQuery()
            Dim ds As DataSet = New DataSet
            dapProp.Fill(ds, "Escala")
            conBDProp.Close()

            Dim Row As DataRowCollection
            Dim Columns As DataColumnCollection
            Dim Count As Integer
            Dim i As Integer

            Row = ds.Tables("Escala").Rows
            Columns = ds.Tables("Escala").Columns
            Count = Row.Count

            For i = 0 To Count - 1
                mdlGlobal.frmMapa(i).PanelEscala.Left = CInt((Row(i).Item(Columns.Item(1))))
                mdlGlobal.frmMapa(i).PanelEscala.Top = CInt((Row(i).Item(Columns.Item(2))))
                mdlGlobal.frmMapa(i).PanelEscala.Visible = CBool((Row(i).Item(Columns.Item(3))))
                mdlGlobal.frmMapa(i).mnScale.Checked = CBool((Row(i).Item(Columns.Item(3))))
                mdlGlobal.frmMapa(i).mnScaleCC.Checked = CBool((Row(i).Item(Columns.Item(3))))
            Next
        Catch ex As System.Exception

            conBDProp.Close()
            erro = ex.Message
            MessageBox.Show(erro, Me.msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            frmPrincipal.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

#End Region

End Class
