' Saves the whole workspace into a Jet database file by inserting rows into one table per kind of
' object. The single method works in sections that run in a fixed order: the workspace window, the
' connections, and per-map window data (legend, scale bar, zoom, radius, measure line, rectangles,
' extents, ellipses, lines, texts and text points). Data grids and their column visibility follow,
' then layers, their symbols and labels, and finally thematic renderer data. Every section has its
' own Try, so a failure shows a message, drops the rest of that section and moves on to the next
' one. Child rows are tied to their owners by map index, layer index and item index rather than by
' generated keys.
Imports MapObjectsLT2
Imports System.Data.OleDb
Imports stdole

Partial Public Class Arquivo

#Region "Salva Arquivos (Código)"

    ''' <summary>
    ''' Walks the global map forms in mdlGlobal.frmMapa (0 to contamapa - 1), the connection array
    ''' pconexao and the grid list pDados, and writes one row for each object it finds. There is no
    ''' transaction, so rows from sections that succeeded stay in the file even when a later section
    ''' fails. Nothing here deletes rows, so any rows already in the file remain alongside the new
    ''' ones.
    ''' </summary>
    Private Sub gravaArquivo()


        ' One connection object serves every section. It is opened and closed again around each
        ' section, or around each row in the layer sections near the end.
        Dim Conn As New OleDbConnection
        ' The target is the file molde_arq_temp.tpt in the System folder under ProgramPath.
        ' Mode=Share Deny None lets other handles open the file while this method writes to it.
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password=""""" & ";" & _
                  "User ID=Admin;Data Source=" & ProgramPath & "\System\molde_arq_temp.tpt;Mode=Share Deny None;" & _
                  "Extended Properties="""";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";" & _
                  "Jet OLEDB:Database Password="""";" & _
                  "Jet OLEDB:Engine Type=4;Jet OLEDB:Database Locking Mode=0;Jet OLEDB:Global Partial Bulk Ops=2;" & _
                  "Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";" & _
                  "Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;" & _
                  "Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;" & _
                  "Jet OLEDB:SFP=False"
        ' Each SQL text is an INSERT with no column list, so its values fill the table's columns
        ' in table order. The placeholder order and the order of Parameters.Add calls must both
        ' match that column order.
        Dim sqlWk, sqlTm, sqlCn, sqlttcolunas, sqlMp, sqlLg, sqlSc, sqlZm, sqlRd, sqlLn, sqlLp, sqlTx, sqlRc, sqlEl, sqlTp As String
        Dim sqlTmt, sqlEvp, sqlLr, sqlDot, sqlPmeasure, sqlMeasure, sqlQr, sqlLb, sqlSy, sqlDT As String
        ' Several command variables are used by more than one section: Query20 for Workspace and
        ' Tematico, Query17 for Dados and PLabel, Query18 for colunasDados and all the thematic
        ' tables. Each use creates a new command, so no parameters carry over between sections.
        Dim Query1 As OleDbCommand
        Dim Query2 As OleDbCommand
        Dim Query3 As OleDbCommand
        Dim Query4 As OleDbCommand
        Dim Query5 As OleDbCommand
        Dim Query6 As OleDbCommand
        Dim Query7 As OleDbCommand
        Dim Query8 As OleDbCommand
        Dim Query9 As OleDbCommand
        Dim Query10 As OleDbCommand
        Dim Query11 As OleDbCommand
        Dim Query12 As OleDbCommand
        Dim Query13 As OleDbCommand
        Dim Query14 As OleDbCommand
        Dim Query15 As OleDbCommand
        Dim Query16 As OleDbCommand
        Dim Query17 As OleDbCommand
        Dim Query18 As OleDbCommand
        Dim Query19 As OleDbCommand
        Dim Query20 As OleDbCommand
        ' vlr holds the count for the current loop, vlrX the inner item index, vMapa the outer
        ' bound in the nested sections, and vlrCor the layer count of one map.
        Dim vlr As Integer
        Dim vlrX As Integer
        Dim vMapa As Integer
        Dim vlrCor As Integer
        Dim ErrString As String
        ' Dr_contador is the outer index, usually the map index and in the grid sections the
        ' pDados index. Dr_contador2 indexes the symbols of one thematic renderer.
        Dim Dr_contador As Integer
        Dim Dr_contador2 As Integer
        ' Holds the result of ColorTranslator.FromOle, so that an OLE color can be stored as
        ' separate R, G and B byte columns.
        Dim cr As Color

        'salva estado da toolbar lateral

        sqlWk = "insert into Workspace values (@Nome_Arquivo, @Path, @Estado, @Largura, @Altura, @X, @Y, @Layout, @Mapa_Corrente, @Versao)"

        ' Writes exactly one Workspace row: file name, path, window state, size, position, toolbar
        ' layout and the current map index, followed by a fixed version string.
        Query20 = New OleDbCommand(sqlWk, Conn)
        ' The OleDb provider binds parameters by position, not by name. The names passed to Add
        ' only document the values, and the order of the Add calls is what places each value in
        ' its column.
        Query20.Parameters.Add("@Nome_Arquivo", nomeArquivo)
        Query20.Parameters.Add("@Path", path)
        Query20.Parameters.Add("@Estado", Estado)
        Query20.Parameters.Add("@Largura", Largura)
        Query20.Parameters.Add("@Altura", Altura)
        Query20.Parameters.Add("@X", X)
        Query20.Parameters.Add("@Y", Y)
        Query20.Parameters.Add("@Layout", layoutToolbar)
        Query20.Parameters.Add("@Mapa_Corrente", Mapa_Corrente)
        ' The version column always gets this literal, whatever the current data.
        Query20.Parameters.Add("@Versao", "1.3/2009")

        ' This section opens and closes the connection itself. Every later section follows the
        ' same Open, execute, Close pattern inside its own Try.
        Try

            Conn.Open()
            Query20.ExecuteNonQuery()
            Conn.Close()

        Catch Err As Exception

            ' Calling Close on a connection that is already closed does nothing, so this is valid
            ' whether the exception came from Open or from the insert.
            Conn.Close()
            ErrString = Err.Message
            ' The exception text is shown with msg(0) as the caption, and the method then carries
            ' on with the next section.
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' contaconexao is the number of entries in pconexao that get saved. Entries from 0 to
        ' contaconexao - 1 become rows, and zero writes no Conexao rows at all.
        vlr = contaconexao
        Dr_contador = 0

        Try
            Conn.Open()

            ' The connection stays open for the whole loop. An exception on any row stops the
            ' remaining connection rows, but rows already inserted are kept.
            Do While Dr_contador < vlr

                sqlCn = "insert into Conexao values (@Indice, @Nome, @Path, @Ativa)"

                Query1 = New OleDbCommand(sqlCn, Conn)
                ' The array position is stored as the row index, so the rows keep the same order
                ' as pconexao.
                Query1.Parameters.Add("@Indice", Dr_contador)
                Query1.Parameters.Add("@Nome", pconexao(Dr_contador).Name)
                Query1.Parameters.Add("@Path", pconexao(Dr_contador).Path)
                Query1.Parameters.Add("@Ativa", pconexao(Dr_contador).Ativa)
                Query1.ExecuteNonQuery()
                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'aqui comeca a percorrer o mapa

        vlr = contamapa
        Dr_contador = 0

        Try
            Conn.Open()

            Do While Dr_contador < vlr

                ' One Mapa row is written per map form. The text is built inside the loop but is
                ' the same on every pass.
                sqlMp = "insert into Mapa values (@Indice, @Text, @Largura, @Altura, @X, @Y, @CorFundo, @CorEscala, @Estado)"


                Query2 = New OleDbCommand(sqlMp, Conn)
                ' This index is the key that every later per-map table repeats as Indice_Mapa or
                ' Mapa_Indice.
                Query2.Parameters.Add("@Indice", Dr_contador)
                Query2.Parameters.Add("@Text", mdlGlobal.frmMapa(Dr_contador).Text)
                Query2.Parameters.Add("@Largura", mdlGlobal.frmMapa(Dr_contador).Width)
                Query2.Parameters.Add("@Altura", mdlGlobal.frmMapa(Dr_contador).Height)
                Query2.Parameters.Add("@X", mdlGlobal.frmMapa(Dr_contador).Left)
                Query2.Parameters.Add("@Y", mdlGlobal.frmMapa(Dr_contador).Top)
                ' ToArgb packs alpha, red, green and blue into one signed Integer; for example,
                ' white is stored as -1 (0xFFFFFFFF). This differs from the text and symbol colors
                ' further down, which are split into R, G and B columns.
                Query2.Parameters.Add("@CorFundo", mdlGlobal.frmMapa(Dr_contador).Map1.BackColor.ToArgb)
                Query2.Parameters.Add("@CorEscala", mdlGlobal.frmMapa(Dr_contador).Escala.CtlBackColor.ToArgb)
                ' The FormWindowState value is bound as its enum value: 0 for Normal, 1 for
                ' Minimized, 2 for Maximized.
                Query2.Parameters.Add("@Estado", mdlGlobal.frmMapa(Dr_contador).WindowState)
                Query2.ExecuteNonQuery()

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'aqui salva legenda

        vlr = contamapa
        Dr_contador = 0

        Try
            Conn.Open()

            Do While Dr_contador < vlr

                ' Each map gets exactly one Legenda row with the position and visibility of its
                ' Legenda1 control, keyed by the map index.
                sqlLg = "insert into Legenda values (@Indice_Mapa, @X, @Y, @Visibilidade)"


                Query3 = New OleDbCommand(sqlLg, Conn)
                ' The legend position is stored relative to the map form (Left and Top), not in
                ' map coordinates.
                Query3.Parameters.Add("@Indice_Mapa", Dr_contador)
                Query3.Parameters.Add("@X", mdlGlobal.frmMapa(Dr_contador).Legenda1.Left)
                Query3.Parameters.Add("@Y", mdlGlobal.frmMapa(Dr_contador).Legenda1.Top)
                Query3.Parameters.Add("@Visibilidade", mdlGlobal.frmMapa(Dr_contador).Legenda1.Visible)
                Query3.ExecuteNonQuery()

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'aqui salva escala

        vlr = contamapa
        Dr_contador = 0

        Try
            Conn.Open()

            Do While Dr_contador < vlr

                ' Same layout as Legenda, but taken from the PanelEscala panel that hosts the
                ' scale bar. Again there is exactly one row per map.
                sqlSc = "insert into Escala values (@Indice_Mapa, @X, @Y, @Visibilidade)"


                Query4 = New OleDbCommand(sqlSc, Conn)
                Query4.Parameters.Add("@Indice_Mapa", Dr_contador)
                Query4.Parameters.Add("@X", mdlGlobal.frmMapa(Dr_contador).PanelEscala.Left)
                Query4.Parameters.Add("@Y", mdlGlobal.frmMapa(Dr_contador).PanelEscala.Top)
                Query4.Parameters.Add("@Visibilidade", mdlGlobal.frmMapa(Dr_contador).PanelEscala.Visible)
                Query4.ExecuteNonQuery()

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'salva nivel de zoom

        vlr = contamapa
        Dr_contador = 0

        ' The SQL is built once, before the loop, and each row creates a new command from it.
        sqlZm = "insert into Zoom values (@Indice_Mapa, @Top, @Left, @Right, @Bottom )"


        Try
            Conn.Open()

            Do While Dr_contador < vlr

                Query10 = New OleDbCommand(sqlZm, Conn)
                ' zoom is declared outside this method, so each assignment overwrites a value held
                ' there. Map1.Extent supplies the visible rectangle, whose four edges are stored
                ' in map units.
                zoom = mdlGlobal.frmMapa(Dr_contador).Map1.Extent

                Query10.Parameters.Add("@Indice_Mapa", Dr_contador)
                Query10.Parameters.Add("@Top", zoom.Top)
                Query10.Parameters.Add("@Left", zoom.Left)
                Query10.Parameters.Add("@Right", zoom.Right)
                Query10.Parameters.Add("@Bottom", zoom.Bottom)
                Query10.ExecuteNonQuery()

                Dr_contador += 1

            Loop
            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'salva estado do radius


        vlr = contamapa
        Dr_contador = 0

        ' Every map gets exactly one Radius row, with Existe telling whether a radius rectangle
        ' was present.
        sqlRd = "insert into Radius values (@Indice_Mapa, @Top, @Left, @Right, @Bottom, @Existe )"

        Try
            Conn.Open()

            Do While Dr_contador < vlr

                Query11 = New OleDbCommand(sqlRd, Conn)

                Query11.Parameters.Add("@Indice_Mapa", Dr_contador)

                'verifica se existe raio no mapa
                If mdlGlobal.frmMapa(Dr_contador).Raio Is Nothing Then

                    ' When there is no Raio, all four edges are written as 0 and Existe as False.
                    ' Example: map 2 with no radius gets the row (2, 0, 0, 0, 0, False).
                    Dim rectnull As Double = 0
                    Dim existe As Boolean
                    existe = False
                    Query11.Parameters.Add("@Top", rectnull)
                    Query11.Parameters.Add("@Left", rectnull)
                    Query11.Parameters.Add("@Right", rectnull)
                    Query11.Parameters.Add("@Bottom", rectnull)
                    Query11.Parameters.Add("@Existe", existe)

                Else
                    ' When a Raio exists, its Top, Left, Right and Bottom are copied and Existe is
                    ' True.
                    Dim existe As Boolean
                    existe = True

                    Query11.Parameters.Add("@Top", mdlGlobal.frmMapa(Dr_contador).Raio.Top)
                    Query11.Parameters.Add("@Left", mdlGlobal.frmMapa(Dr_contador).Raio.Left)
                    Query11.Parameters.Add("@Right", mdlGlobal.frmMapa(Dr_contador).Raio.Right)
                    Query11.Parameters.Add("@Bottom", mdlGlobal.frmMapa(Dr_contador).Raio.Bottom)
                    Query11.Parameters.Add("@Existe", existe)

                End If

                Query11.ExecuteNonQuery()
                Dr_contador += 1

            Loop
            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'salva todos os measures e os pontos da régua

        vlr = contamapa
        Dr_contador = 0

        ' Measure stores the summary of each map's measuring line, and PontoMeasure stores its
        ' vertices, keyed by point index and map index.
        sqlMeasure = "insert into Measure values (@Indice_Mapa, @Top, @Left, @Right, @Bottom, @Lenght, @CenterX, CenterY, @Existe )"
        sqlPmeasure = "insert into PontoMeasure values (@Indice, @X, @Y, @Measure, @Indice_Mapa)"


        Try
            Conn.Open()

            Do While Dr_contador < vlr

                ' One Measure row is built per map whether or not the map has a measuring line. It
                ' is executed only after that map's point rows.
                Query9 = New OleDbCommand(sqlMeasure, Conn)

                Query9.Parameters.Add("@Indice_Mapa", Dr_contador)

                'verifica se existe regua no mapa
                If mdlGlobal.frmMapa(Dr_contador).linham Is Nothing Then

                    ' With no linham, the extent, length and center columns are all written as 0
                    ' and Existe is False, and no PontoMeasure rows are written for that map.
                    Dim measurenull As Double = 0
                    Dim existe As Boolean
                    existe = False
                    Query9.Parameters.Add("@Top", measurenull)
                    Query9.Parameters.Add("@Left", measurenull)
                    Query9.Parameters.Add("@Right", measurenull)
                    Query9.Parameters.Add("@Bottom", measurenull)
                    Query9.Parameters.Add("@Lenght", measurenull)
                    Query9.Parameters.Add("@CenterX", measurenull)
                    Query9.Parameters.Add("@CenterY", measurenull)
                    Query9.Parameters.Add("@Existe", existe)

                Else
                    Dim existe As Boolean
                    existe = True
                    ' The measuring line's extent supplies the bounding box and its center. The
                    ' length comes from the line itself.
                    zoom = mdlGlobal.frmMapa(Dr_contador).linham.Extent
                    Query9.Parameters.Add("@Top", zoom.Top)
                    Query9.Parameters.Add("@Left", zoom.Left)
                    Query9.Parameters.Add("@Right", zoom.Right)
                    Query9.Parameters.Add("@Bottom", zoom.Bottom)
                    Query9.Parameters.Add("@Lenght", mdlGlobal.frmMapa(Dr_contador).linham.Length)
                    Query9.Parameters.Add("@CenterX", zoom.Center.X)
                    Query9.Parameters.Add("@CenterY", zoom.Center.Y)
                    Query9.Parameters.Add("@Existe", existe)

                    'aqui comeca a gravar pontos da régua no arquivo

                    Dim piy, pix As Integer
                    Dim ppi As MapObjectsLT2.Points


                    piy = 0
                    ' Only the first part of the line is saved. Any further parts of a multipart
                    ' line get no point rows.
                    ppi = mdlGlobal.frmMapa(Dr_contador).linham.Parts.Item(0)
                    pix = ppi.Count

                    ' Writes one PontoMeasure row per vertex, keeping X, Y and the per-point
                    ' Measure value. Example: a ruler with 3 vertices on map 1 gives rows with
                    ' Indice 0, 1 and 2, each with Indice_Mapa 1.
                    Do While piy < pix

                        Query16 = New OleDbCommand(sqlPmeasure, Conn)
                        Query16.Parameters.Add("@Indice", piy)
                        Query16.Parameters.Add("@X", ppi.Item(piy).X)
                        Query16.Parameters.Add("@Y", ppi.Item(piy).Y)
                        Query16.Parameters.Add("@Measure", ppi.Item(piy).Measure)
                        ' The map index is the only link back to the Measure row, because each map
                        ' has at most one measuring line.
                        Query16.Parameters.Add("@Indice_Mapa", Dr_contador)
                        Query16.ExecuteNonQuery()

                        piy += 1

                    Loop
                    'termina o loop de pontos da régua

                End If

                ' The summary row goes in after its points. A failure while inserting points
                ' therefore leaves points with no Measure row and ends this whole section.
                Query9.ExecuteNonQuery()

                Dr_contador += 1

            Loop
            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'salva rectangles
        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0


        ' Rectangle rows store only the four edges of each drawn rectangle, keyed by rectangle
        ' index and map index.
        sqlRc = "insert into Rectangle values (@Indice, @Top, @Left, @Right, @Bottom, @Indice_Mapa)"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controler holds how many entries of rect() this map uses. Indices 0 to controler
                ' - 1 are saved, and zero writes nothing for that map.
                vlr = mdlGlobal.frmMapa(Dr_contador).controler

                Do While vlrX < vlr

                    Query6 = New OleDbCommand(sqlRc, Conn)

                    Query6.Parameters.Add("@Indice", vlrX)
                    ' rect(vlrX) is read as a rectangle through the shared zoom variable, so only
                    ' its edges are saved.
                    zoom = mdlGlobal.frmMapa(Dr_contador).rect(vlrX)
                    Query6.Parameters.Add("@Top", zoom.Top)
                    Query6.Parameters.Add("@Left", zoom.Left)
                    Query6.Parameters.Add("@Right", zoom.Right)
                    Query6.Parameters.Add("@Bottom", zoom.Bottom)
                    Query6.Parameters.Add("@Indice_Mapa", Dr_contador)
                    Query6.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'gravando os rectangles das coordenadas


        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0


        ' The columns here run Top, Bottom, Left, Right, unlike the other rectangle tables. The
        ' Add calls below follow that same order.
        sqlEvp = "insert into Extents values (@Indice, @Indice_Mapa, @Nome, @Top, @Bottom, @Left, @Right )"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controleEnvolvente counts the used entries of arrayRect. Each entry pairs a name
                ' with a rectangle.
                vlr = mdlGlobal.frmMapa(Dr_contador).controleEnvolvente

                Do While vlrX < vlr

                    Query7 = New OleDbCommand(sqlEvp, Conn)

                    Query7.Parameters.Add("@Indice", vlrX)
                    Query7.Parameters.Add("@Indice_Mapa", Dr_contador)
                    ' The stored name is what lets the named extent be identified again when the
                    ' rows are read back.
                    Query7.Parameters.Add("@Nome", mdlGlobal.frmMapa(Dr_contador).arrayRect(vlrX).nome)
                    zoom = mdlGlobal.frmMapa(Dr_contador).arrayRect(vlrX).rect
                    Query7.Parameters.Add("@Top", zoom.Top)
                    Query7.Parameters.Add("@Bottom", zoom.Bottom)
                    Query7.Parameters.Add("@Left", zoom.Left)
                    Query7.Parameters.Add("@Right", zoom.Right)
                    Query7.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'salva todos os ellipse

        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0


        ' Ellipses are saved only as their bounding extent; no point data is written for them.
        sqlEl = "insert into Elipse values (@Indice, @Top, @Left, @Right, @Bottom, @Indice_Mapa)"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controlee counts the used Elipse entries for this map.
                vlr = mdlGlobal.frmMapa(Dr_contador).controlee

                Do While vlrX < vlr

                    Query8 = New OleDbCommand(sqlEl, Conn)

                    Query8.Parameters.Add("@Indice", vlrX)

                    ' The Extent of each ellipse shape gives the four edges that are stored.
                    zoom = mdlGlobal.frmMapa(Dr_contador).Elipse(vlrX).Extent
                    Query8.Parameters.Add("@Top", zoom.Top)
                    Query8.Parameters.Add("@Left", zoom.Left)
                    Query8.Parameters.Add("@Right", zoom.Right)
                    Query8.Parameters.Add("@Bottom", zoom.Bottom)
                    Query8.Parameters.Add("@Indice_Mapa", Dr_contador)
                    Query8.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'salva todas as line

        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0


        ' Line holds one summary row per drawn line. PontoLine holds its vertices, keyed by point
        ' index, map index and line index.
        sqlLn = "insert into Line values (@Indice, @Top, @Left, @Right, @Bottom, @Lenght, @CenterX, @CenterY, @Indice_Mapa)"
        sqlLp = "insert into PontoLine values (@Indice, @X, @Y, @Measure, @Indice_Mapa, @Indice_Line)"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controlel counts the used linha entries. The nested loops go map by map, then
                ' line by line, then point by point.
                vlr = mdlGlobal.frmMapa(Dr_contador).controlel

                Do While vlrX < vlr

                    Query12 = New OleDbCommand(sqlLn, Conn)

                    Query12.Parameters.Add("@Indice", vlrX)
                    ' Extent supplies the bounding box and center columns, and Length is read from
                    ' the line shape itself.
                    zoom = mdlGlobal.frmMapa(Dr_contador).linha(vlrX).Extent
                    Query12.Parameters.Add("@Top", zoom.Top)
                    Query12.Parameters.Add("@Left", zoom.Left)
                    Query12.Parameters.Add("@Right", zoom.Right)
                    Query12.Parameters.Add("@Bottom", zoom.Bottom)
                    Query12.Parameters.Add("@Lenght", mdlGlobal.frmMapa(Dr_contador).linha(vlrX).Length)
                    Query12.Parameters.Add("@CenterX", zoom.Center.X)
                    Query12.Parameters.Add("@CenterY", zoom.Center.Y)
                    Query12.Parameters.Add("@Indice_Mapa", Dr_contador)

                    'aqui comeca a gravar pontos das line no arquivo

                    Dim piy, pix As Integer
                    Dim ppi As MapObjectsLT2.Points


                    piy = 0
                    ' As with the measuring line, only the first part's points are stored. The
                    ' point rows go in before the Line row, which is executed after this inner
                    ' loop ends.
                    ppi = mdlGlobal.frmMapa(Dr_contador).linha(vlrX).Parts.Item(0)
                    pix = ppi.Count

                    Do While piy < pix

                        Query13 = New OleDbCommand(sqlLp, Conn)
                        Query13.Parameters.Add("@Indice", piy)
                        Query13.Parameters.Add("@X", ppi.Item(piy).X)
                        Query13.Parameters.Add("@Y", ppi.Item(piy).Y)
                        Query13.Parameters.Add("@Measure", ppi.Item(piy).Measure)
                        Query13.Parameters.Add("@Indice_Mapa", Dr_contador)
                        ' The line index is what separates the point sets of different lines on
                        ' the same map.
                        Query13.Parameters.Add("@Indice_Line", vlrX)
                        Query13.ExecuteNonQuery()

                        piy += 1

                    Loop
                    'termina o loop de pontos das line

                    Query12.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'salvando textos

        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0


        ' Texto stores free text placed on a map: position, font name and size, color as R, G and
        ' B, and the string itself.
        sqlTx = "insert into Texto values (@Indice, @X, @Y, @Nome_Fonte, @Size_Fonte, @ColorTextR, @ColorTextG, @ColorTextB, @Texto, @Indice_Mapa)"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controlet counts the used text entries. Texto, Ponto and teto are read at the
                ' same index, so the three arrays must stay aligned.
                vlr = mdlGlobal.frmMapa(Dr_contador).controlet

                Do While vlrX < vlr

                    ' The symbol color is an OLE color converted to Integer, laid out as
                    ' 0x00BBGGRR.
                    Dim i As Integer = Convert.ToInt32(mdlGlobal.frmMapa(Dr_contador).Texto(vlrX).Color)
                    ' FromOle splits the OLE value into channels. Example: 255 gives R = 255, G =
                    ' 0, B = 0, and &HFF0000 gives B = 255.
                    cr = ColorTranslator.FromOle(i)
                    Query14 = New OleDbCommand(sqlTx, Conn)

                    Query14.Parameters.Add("@Indice", vlrX)
                    ' The anchor point comes from Ponto, not from the text symbol, so moving a
                    ' text means keeping Ponto(vlrX) current.
                    Query14.Parameters.Add("@X", mdlGlobal.frmMapa(Dr_contador).Ponto(vlrX).X)
                    Query14.Parameters.Add("@Y", mdlGlobal.frmMapa(Dr_contador).Ponto(vlrX).Y)
                    Query14.Parameters.Add("@Nome_Fonte", mdlGlobal.frmMapa(Dr_contador).Texto(vlrX).Font.Name)


                    Dim size As Double
                    ' The font size is converted to Double before binding, so the parameter gets a
                    ' floating-point type.
                    size = Convert.ToDouble(mdlGlobal.frmMapa(Dr_contador).Texto(vlrX).Font.Size)
                    Query14.Parameters.Add("@Size_Fonte", size)
                    Query14.Parameters.Add("@ColorTextR", cr.R)
                    Query14.Parameters.Add("@ColorTextG", cr.G)
                    Query14.Parameters.Add("@ColorTextB", cr.B)
                    ' The displayed string is kept in teto, separate from the symbol in Texto.
                    Query14.Parameters.Add("@Texto", mdlGlobal.frmMapa(Dr_contador).teto(vlrX))
                    Query14.Parameters.Add("@Indice_Mapa", Dr_contador)
                    Query14.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'aqui começa o código do textoponto (que faz label)

        vlrX = 0
        vMapa = contamapa
        Dr_contador = 0

        ' TextPoint uses the same columns as Texto, but it is filled from the label-like text
        ' points with their own arrays and counter.
        sqlTp = "insert into TextPoint values (@Indice, @X, @Y, @Nome_Fonte, @Size_Fonte, @ColorTextR, @ColorTextG, @ColorTextB, @Texto, @Indice_Mapa)"

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                vlrX = 0
                ' controlep counts the used text points for this map.
                vlr = mdlGlobal.frmMapa(Dr_contador).controlep

                Do While vlrX < vlr

                    ' Same OLE-to-RGB conversion as for Texto, but read from textoponto.
                    Dim i As Integer = Convert.ToInt32(mdlGlobal.frmMapa(Dr_contador).textoponto(vlrX).Color)
                    cr = ColorTranslator.FromOle(i)
                    Query19 = New OleDbCommand(sqlTp, Conn)

                    Query19.Parameters.Add("@Indice", vlrX)
                    ' The position comes from pontotexto and the string from textopontostring.
                    ' Together with textoponto, these three arrays share the index vlrX.
                    Query19.Parameters.Add("@X", mdlGlobal.frmMapa(Dr_contador).pontotexto(vlrX).X)
                    Query19.Parameters.Add("@Y", mdlGlobal.frmMapa(Dr_contador).pontotexto(vlrX).Y)
                    Query19.Parameters.Add("@Nome_Fonte", mdlGlobal.frmMapa(Dr_contador).textoponto(vlrX).Font.Name)

                    Dim size As Double

                    size = Convert.ToDouble(mdlGlobal.frmMapa(Dr_contador).textoponto(vlrX).Font.Size)
                    Query19.Parameters.Add("@Size_Fonte", size)
                    Query19.Parameters.Add("@ColorTextR", cr.R)
                    Query19.Parameters.Add("@ColorTextG", cr.G)
                    Query19.Parameters.Add("@ColorTextB", cr.B)
                    ' The text written is the value stored at this index, not a property of the
                    ' symbol.
                    Query19.Parameters.Add("@Texto", mdlGlobal.frmMapa(Dr_contador).textopontostring(vlrX))
                    Query19.Parameters.Add("@Indice_Mapa", Dr_contador)
                    Query19.ExecuteNonQuery()

                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'grava dados da grid

        vlrX = 0
        ' The loop covers every grid in pDados, including closed ones; the ativo test below
        ' decides which grids are written.
        vMapa = pDados.Count
        Dr_contador = 0

        ' Each active grid's row holds its map, layer and overall layer indices, grid style,
        ' header and read-only flags, and its window geometry, state and title.
        sqlDT = "insert into Dados values (@indiceMapa, @indiceTema, @indiceTemaGeral, @layout, @coluna, @linha, @readOnly, @largura, @altura, @x, @y, @estado, @texto)"
        Dim pGrid As frmDados

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                pGrid = pDados(Dr_contador)
                ' Inactive grids are skipped, so the number of Dados rows can be smaller than
                ' pDados.Count.
                If pGrid.ativo = True Then

                    Query17 = New OleDbCommand(sqlDT, Conn)

                    ' These three indices tie the grid back to the layer whose data it shows.
                    Query17.Parameters.Add("@indiceMapa", pGrid.indiceMapa)
                    Query17.Parameters.Add("@indiceTema", pGrid.indiceTema)
                    Query17.Parameters.Add("@indiceTemaGeral", pGrid.indiceTemaGeral)
                    Query17.Parameters.Add("@layout", pGrid.stiloGrid)
                    ' The coluna and linha columns hold the visibility of the column headers and
                    ' row headers, not counts.
                    Query17.Parameters.Add("@coluna", pGrid.dgDados.ColumnHeadersVisible)
                    Query17.Parameters.Add("@linha", pGrid.dgDados.RowHeadersVisible)
                    Query17.Parameters.Add("@readOnly", pGrid.dgDados.ReadOnly)
                    Query17.Parameters.Add("@largura", pGrid.Width)
                    Query17.Parameters.Add("@altura", pGrid.Height)
                    Query17.Parameters.Add("@x", pGrid.Left)
                    Query17.Parameters.Add("@y", pGrid.Top)
                    ' Stored as the FormWindowState value, as for the map windows.
                    Query17.Parameters.Add("@estado", pGrid.WindowState)
                    Query17.Parameters.Add("@texto", pGrid.Text)
                    Query17.ExecuteNonQuery()

                End If

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        'grava a visibilidade das colunas da grid

        vlrX = 0
        ' vlrX was just reset to 0 and counts active grids only, giving the Dados row position
        ' used as the key below.
        vMapa = pDados.Count
        Dr_contador = 0

        ' One colunasDados row is written per column of each active grid, holding that column's
        ' visible flag.
        sqlttcolunas = "insert into colunasDados values (@indice, @coluna, @status)"
        Dim pGrid2 As frmDados

        Try
            Conn.Open()

            Do While Dr_contador < vMapa

                pGrid2 = pDados(Dr_contador)

                ' Only open grids are written, as for Dados; a grid that failed to load is
                ' closed and has no colVisible.
                If pGrid2.ativo = True Then
                ' Column numbers run from 0 to colVisible.Length - 1. An empty array writes no
                ' rows for that grid but still advances vlrX.
                For count As Integer = 0 To pGrid2.colVisible.Length - 1 Step 1

                        Query18 = New OleDbCommand(sqlttcolunas, Conn)

                        ' @indice is the grid's row among the Dados rows written above, the key
                        ' the reader uses. Example: if grid 0 is inactive and grid 1 is active,
                        ' Dados gets one row and its column rows are stored under indice 0.
                        Query18.Parameters.Add("@indice", vlrX)
                        Query18.Parameters.Add("@coluna", count)
                        Query18.Parameters.Add("@status", pGrid2.colVisible(count))

                        Query18.ExecuteNonQuery()

                Next
                    ' This increment sits outside the For loop, so it happens once per active
                    ' grid, keeping vlrX in step with the Dados rows.
                    vlrX += 1
                End If

                Dr_contador += 1

            Loop

            Conn.Close()

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        ' aqui é gravado a relação dos temas e layers

        sqlTm = "insert into Tema values (@Indice, @Tipo, @File_Path, @Transparent, @TransColor, " & _
                "@Update, @EscalaMin, @EscalaMax, @blnTema, @blnTemaE, @blnTemaV, @blnLabel, @Nome_Legenda, @Mapa_Indice, @Tipo_Privilia, @Tipo_Tematico, @Tipo_Range, @Ativo, @String_Query, @Campo_Tematico, @Conexao, @indiceGeral)"

        ' Tema gets one row per layer of each map, in layer order, keyed by layer position and map
        ' index.
        vlr = contamapa
        Dr_contador = 0

        ' No Open happens before the loops here. Each row opens and closes the connection on its
        ' own, so a failure leaves earlier layer rows in place.
        Try

            Do While Dr_contador < vlr

                vlrX = 0
                ' ptema(vlrX) is read for every index below Map1.Layers.Count, so ptema must hold
                ' an entry for each layer, in the same order as the layers.
                vlrCor = mdlGlobal.frmMapa(Dr_contador).Map1.Layers.Count

                Do While vlrX < vlrCor

                    Query5 = New OleDbCommand(sqlTm, Conn)

                    ' The layer position is stored as Indice. The PTema, PLabel and thematic
                    ' tables repeat it as Indice_Tema.
                    Query5.Parameters.Add("@Indice", vlrX)
                    Query5.Parameters.Add("@Tipo", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipo)
                    ' Image layers take the file, transparency, transparent color and redraw flag
                    ' from pImagem.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipo = "IMAGEM" Then
                        Query5.Parameters.Add("@File_Path", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pImagem.File)
                        Query5.Parameters.Add("@Transparent", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pImagem.Transparent)
                        Query5.Parameters.Add("@TransColor", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pImagem.TransparentColor)
                        Query5.Parameters.Add("@Update", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pImagem.UpdateWhileDrawing)
                    Else
                        ' Other layers take the file from pTema. The transparency columns get the
                        ' fixed values True, 1 and True, since these layers have none of those
                        ' properties to read.
                        Query5.Parameters.Add("@File_Path", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema.File)
                        Query5.Parameters.Add("@Transparent", True)
                        Query5.Parameters.Add("@TransColor", 1)
                        Query5.Parameters.Add("@Update", True)
                    End If
                    ' The scale range and the four flags are copied directly from the ptema entry.
                    Query5.Parameters.Add("@EscalaMin", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).EscalaMin)
                    Query5.Parameters.Add("@EscalaMax", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).EscalaMax)
                    Query5.Parameters.Add("@blnTema", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).blnTema)
                    Query5.Parameters.Add("@blnTemaE", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).blnTemaE)
                    Query5.Parameters.Add("@blnTemaV", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).blnTemaV)
                    Query5.Parameters.Add("@blnLabel", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).blnLabel)
                    Query5.Parameters.Add("@Nome_Legenda", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).NomeLegenda)
                    ' The map index goes in the middle of the column list because the positional
                    ' binding must follow the table's column order.
                    Query5.Parameters.Add("@Mapa_Indice", Dr_contador)
                    ' Tipoprivilia is saved here, and the thematic section at the end uses it to
                    ' decide what extra rows each layer gets.
                    Query5.Parameters.Add("@Tipo_Privilia", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipoprivilia)

                    ' A value equal to Nothing is replaced with the text "NOTHING". The
                    ' replacement is written back into the ptema entry, so the in-memory layer
                    ' keeps it after saving. If these members are Strings, VB also treats an empty
                    ' string as equal to Nothing here.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico = Nothing Then

                        mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico = "NOTHING"

                    End If

                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoRange = Nothing Then

                        mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoRange = "NOTHING"

                    End If

                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).StringQuery = Nothing Then

                        mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).StringQuery = "NOTHING"

                    End If

                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).CampoTematico = Nothing Then

                        mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).CampoTematico = "NOTHING"

                    End If

                    ' An Ativo equal to Nothing is set to False on the ptema entry before it is
                    ' bound.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Ativo = Nothing Then

                        mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Ativo = False

                    End If

                    Query5.Parameters.Add("@Tipo_Tematico", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico)
                    Query5.Parameters.Add("@Tipo_Range", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoRange)
                    Query5.Parameters.Add("@Ativo", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Ativo)
                    Query5.Parameters.Add("@String_Query", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).StringQuery)
                    Query5.Parameters.Add("@Campo_Tematico", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).CampoTematico)
                    Query5.Parameters.Add("@Conexao", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Conexao)
                    ' indiceGeral is the layer's overall index, the same value the grids store as
                    ' indiceTemaGeral.
                    Query5.Parameters.Add("@indiceGeral", mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).indiceGeral)
                    ' The connection is opened for this single insert and closed right after it.
                    Conn.Open()
                    Query5.ExecuteNonQuery()
                    Conn.Close()


                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

        Catch Err As Exception

            ' A failure ends every remaining layer of every map. The sections after this one still
            ' run.
            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        'grava legenda

        vlrX = 0
        vlr = 0
        vMapa = 0
        Dr_contador = 0
        ' PTema stores each vector layer's drawing symbol: fill and outline colors as RGB, size,
        ' style, symbol type, outline flag, rotation, font name and character index.
        sqlQr = "insert into PTema values (@Indice_Tema, @Indice_Mapa, @ColorR, @ColorG, @ColorB, @OutlineColorR, @OutlineColorG, @OutlineColorB, @Size, @Style, @SymbolType, @Outline, @Rotation, @Nome_Fonte, @Character)"

        Try

            ' The loop bound is read directly from contamapa; vMapa is not used by this section.
            Do While Dr_contador < contamapa

                vlrX = 0
                vlr = 0

                ' Layers are again counted from Map1, so rows are keyed by layer position.
                vlrCor = mdlGlobal.frmMapa(Dr_contador).Map1.Layers.Count

                Do While vlrX < vlrCor

                    ' Image layers have no symbol and are skipped. Their layer indices are
                    ' therefore missing from PTema, leaving gaps in Indice_Tema.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipo = "IMAGEM" Then
                    Else

                        Query15 = New OleDbCommand(sqlQr, Conn)
                        Query15.Parameters.Add("@Indice_Tema", vlrX)
                        Query15.Parameters.Add("@Indice_Mapa", Dr_contador)


                        ' pTema is cast to a MapLayer to reach its Symbol. Symbol.Color is an OLE
                        ' color, converted to an Integer and then split into R, G and B.
                        Dim i As Integer = Convert.ToInt32(CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Color)
                        cr = ColorTranslator.FromOle(i)

                        'aqui extrai a cor em RGB e salva no banco
                        Query15.Parameters.Add("@ColorR", cr.R)
                        Query15.Parameters.Add("@ColorG", cr.G)
                        Query15.Parameters.Add("@ColorB", cr.B)


                        ' The outline color goes through the same OLE-to-RGB conversion.
                        i = Convert.ToInt32(CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.OutlineColor)
                        cr = ColorTranslator.FromOle(i)

                        Query15.Parameters.Add("@OutlineColorR", cr.R)
                        Query15.Parameters.Add("@OutlineColorG", cr.G)
                        Query15.Parameters.Add("@OutlineColorB", cr.B)

                        ' Size, style, symbol type, outline, rotation and character index are
                        ' stored as the symbol reports them, with no conversion.
                        Query15.Parameters.Add("@Size", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Size)
                        Query15.Parameters.Add("@Style", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Style)
                        Query15.Parameters.Add("@SymbolType", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.SymbolType)
                        Query15.Parameters.Add("@Outline", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Outline)
                        Query15.Parameters.Add("@Rotation", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Rotation)
                        Query15.Parameters.Add("@Nome_Fonte", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.Font.Name)

                        ' For a symbol drawn from a font, the character index and the font name
                        ' saved above identify the glyph.
                        Query15.Parameters.Add("@Character", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Symbol.CharacterIndex)
                        ' As with Tema, each row opens and closes the connection on its own.
                        Conn.Open()
                        Query15.ExecuteNonQuery()
                        Conn.Close()

                    End If
                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'grava label
        sqlLb = "insert into PLabel values (@Indice_Tema, @Indice_Mapa, @Nome_Fonte, @Size_Fonte, @Campo_Ativo, @DrawBackground, @AllowDuplicate, @MaskLabel, @PlaceAbove, @PlaceBelow, @PlaceOn, @ColorMaskR, @ColorMaskG, @ColorMaskB, @AligmentV, @AligmentH, @FontColorR, @FontColorG, @FontColorB, @Height, @Bold, @Italic, @Strike, @Underline)"

        ' Counters are reset for the PLabel section, which walks the same maps and layers as
        ' PTema.
        vlrX = 0
        vlr = 0
        vMapa = 0
        Dr_contador = 0
        Try

            Do While Dr_contador < contamapa

                vlrX = 0
                vlr = 0
                vlrCor = mdlGlobal.frmMapa(Dr_contador).Map1.Layers.Count

                Do While vlrX < vlrCor

                    ' Image layers are skipped, so PLabel has the same gaps as PTema.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipo = "IMAGEM" Then
                    Else

                        ' pLabel is cast to a LabelPlacer. Its placement flags and the font,
                        ' colors and alignment of its default symbol are written in the table's
                        ' column order.
                        Query17 = New OleDbCommand(sqlLb, Conn)
                        Query17.Parameters.Add("@Indice_Tema", vlrX)
                        Query17.Parameters.Add("@Indice_Mapa", Dr_contador)

                        'nome da fonte default da label
                        Query17.Parameters.Add("@Nome_Fonte", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Name)


                        'valor do size da fonte a label

                        Dim size As Double
                        ' The font size is converted to Double before binding, as in the text
                        ' sections.
                        size = Convert.ToDouble(CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Size)
                        Query17.Parameters.Add("@Size_Fonte", size)

                        'campo da layer usado na label
                        Query17.Parameters.Add("@Campo_Ativo", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).Field)
                        'se a label é renderizada com background ou sem
                        Query17.Parameters.Add("@DrawBackground", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DrawBackground)
                        'se a label permite duplicação
                        Query17.Parameters.Add("@AllowDuplicate", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).AllowDuplicates)
                        'se a label está mascarada
                        Query17.Parameters.Add("@MaskLabel", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).MaskLabels)
                        'se a label permite ser posicionada acima
                        Query17.Parameters.Add("@PlaceAbove", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).PlaceAbove)
                        'se a label permite ser posicionada abaixo
                        Query17.Parameters.Add("@PlaceBelow", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).PlaceBelow)
                        'se a label permite ser posicionada sobre
                        Query17.Parameters.Add("@PlaceOn", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).PlaceOn)

                        'cor da mascara a label
                        Dim i As Integer = Convert.ToInt32(CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).MaskColor)
                        ' The mask color is an OLE color converted to R, G and B bytes, and is
                        ' stored even when masking is off.
                        cr = ColorTranslator.FromOle(i)
                        'aqui extrai a cor em RGB e salva no banco
                        Query17.Parameters.Add("@ColorMaskR", cr.R)
                        Query17.Parameters.Add("@ColorMaskG", cr.G)
                        Query17.Parameters.Add("@ColorMaskB", cr.B)

                        'Alinhamento vertical do texto do símbolo
                        Query17.Parameters.Add("@AligmentV", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.VerticalAlignment)
                        'Alinhamento horizontal do texto do símbolo
                        Query17.Parameters.Add("@AligmentH", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.HorizontalAlignment)

                        'Cor a usar no texto do símbolo
                        i = Convert.ToInt32(CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Color)
                        cr = ColorTranslator.FromOle(i)
                        'aqui extrai a cor em RGB e salva no banco
                        Query17.Parameters.Add("@FontColorR", cr.R)
                        Query17.Parameters.Add("@FontColorG", cr.G)
                        Query17.Parameters.Add("@FontColorB", cr.B)

                        'tamanho do simbolo (útil para symbolType = TextMarker)
                        Query17.Parameters.Add("@Height", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Height)

                        'bold da label
                        Query17.Parameters.Add("@Bold", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Bold)

                        'italic da label
                        Query17.Parameters.Add("@Italic", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Italic)

                        'tachado na label
                        Query17.Parameters.Add("@Strike", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Strikethrough)

                        'underline na label
                        Query17.Parameters.Add("@Underline", CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pLabel, MapObjectsLT2.LabelPlacer).DefaultSymbol.Font.Underline)

                        ' Each label row opens and closes the connection on its own.
                        Conn.Open()
                        Query17.ExecuteNonQuery()
                        Conn.Close()

                    End If
                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop

        Catch Err As Exception

            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        'AQUI COMECA A GUARDAR AS INFORMAÇÕES DE TEMAS TEMÁTICOS


        '1 este grava o symbolo dos temas

        sqlSy = "insert into Symbol values (@Indice_Tema, @Indice_Mapa, @Indice_Symbol, @Symbol_Type, @Color, @Size, @Style, " & _
                                               "@Outline, @OutlineColor, @Rotation, @Character, @Fonte, @Break)"
        ' LabelRender takes one row per layer whose Tipoprivilia is "TEXTO", describing its label
        ' renderer.
        sqlLr = "insert into LabelRender values (@Indice_Tema, @Indice_Mapa, @Fonte, @Color, @Height, @Rotation, @Horizontal, @Vertical, @Allow, @Flip, @Splined, @Draw, @Field, @Bold, @Italic, @Strike, @Underline, @Size)"
        ' Dot takes one row per dot-density layer: dot color, size and the value each dot
        ' represents.
        sqlDot = "insert into Dot values (@Indice_Tema, @Indice_Mapa, @DotColor, @DotSize, @DotValue)"
        ' Tematico records how many class breaks a range layer has, so the matching Symbol rows
        ' can be counted when read back.
        sqlTmt = "insert into Tematico values (@Indice_Tema, @Indice_Mapa, @Conta)"


        vlrX = 0
        vlr = 0
        vMapa = 0
        Dr_contador = 0
        ' A thematic layer's renderer is read as a GroupRenderer, and the actual thematic renderer
        ' sits in its first slot.
        Dim frTematico As MapObjectsLT2.ValueMapRenderer
        Dim objClassBreaksRenderer As MapObjectsLT2.ClassBreaksRenderer
        Dim pGroupRenderer As MapObjectsLT2.GroupRenderer
        Dim objDotDensityRenderer As MapObjectsLT2.DotDensityRenderer
        Dim pGroupRenderer2 As MapObjectsLT2.GroupRenderer

        Try

            ' Maps and layers are walked in the same order as in Tema, so the Indice_Tema and
            ' Indice_Mapa pairs line up with those rows.
            Do While Dr_contador < contamapa
                vlrX = 0
                vlr = 0
                vMapa = 0
                ' vlr is reused as the symbol count of each thematic layer.
                vlrCor = mdlGlobal.frmMapa(Dr_contador).Map1.Layers.Count

                Do While vlrX < vlrCor

                    ' Only layers whose Tipoprivilia is "TEMATICO" or "TEXTO" get rows here. Any
                    ' other value writes nothing in this section.
                    If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipoprivilia = "TEMATICO" Then

                        'aqui salva temáticos
                        If mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico = "UNIQUE" Then

                            ' Unique-value layers write one Symbol row per value held by the
                            ' ValueMapRenderer.
                            frTematico = New ValueMapRenderer
                            pGroupRenderer = New GroupRenderer
                            pGroupRenderer = CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Renderer
                            ' Only slot 0 of the group is read, so the renderer must be a
                            ' GroupRenderer with a ValueMapRenderer first.
                            frTematico = CType(pGroupRenderer.Renderer(0), MapObjectsLT2.ValueMapRenderer)

                            ' ValueCount sets how many symbols are saved. A count of zero writes
                            ' no Symbol rows for this layer.
                            vlr = frTematico.ValueCount
                            Dr_contador2 = 0

                            Do While Dr_contador2 < vlr


                                Query18 = New OleDbCommand(sqlSy, Conn)
                                Query18.Parameters.Add("@Indice_Tema", vlrX)
                                Query18.Parameters.Add("@Indice_Mapa", Dr_contador)
                                ' The symbol's position in the renderer is its key within the
                                ' layer.
                                Query18.Parameters.Add("@Indice_Symbol", Dr_contador2)

                                'aqui diz que tipo é SymbolType
                                Query18.Parameters.Add("@Symbol_Type", frTematico.SymbolType)
                                ' Unlike PTema, the colors are stored as raw OLE color values, not
                                ' split into R, G and B.
                                Query18.Parameters.Add("@Color", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Color)
                                Query18.Parameters.Add("@Size", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Size)
                                Query18.Parameters.Add("@Style", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Style)
                                Query18.Parameters.Add("@Outline", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Outline)
                                Query18.Parameters.Add("@OutlineColor", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).OutlineColor)
                                Query18.Parameters.Add("@Rotation", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Rotation)
                                Query18.Parameters.Add("@Character", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).CharacterIndex)
                                Query18.Parameters.Add("@Fonte", CType(frTematico.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Font.Name)
                                ' Unique-value symbols have no break value, so Break is always 0.0
                                ' for them.
                                Query18.Parameters.Add("@Break", 0.0)


                                Conn.Open()
                                Query18.ExecuteNonQuery()
                                Conn.Close()

                                Dr_contador2 += 1

                            Loop

                        ElseIf mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico = "RANGE" Then

                            ' Range layers use a ClassBreaksRenderer from slot 0 of the group
                            ' renderer.
                            objClassBreaksRenderer = New ClassBreaksRenderer
                            pGroupRenderer = New GroupRenderer
                            pGroupRenderer = CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Renderer
                            objClassBreaksRenderer = CType(pGroupRenderer.Renderer(0), MapObjectsLT2.ClassBreaksRenderer)

                            ' BreakCount is the number of break values. The loop below writes
                            ' BreakCount + 1 symbols, one for each class.
                            vlr = objClassBreaksRenderer.BreakCount

                            'aqui grava quantidade de intervalos que o grupo tem
                            Query20 = New OleDbCommand(sqlTmt, Conn)
                            Query20.Parameters.Add("@Indice_Tema", vlrX)
                            Query20.Parameters.Add("@Indice_Mapa", Dr_contador)
                            ' The Tematico row is inserted before the Symbol rows of the same
                            ' layer.
                            Query20.Parameters.Add("@Conta", objClassBreaksRenderer.BreakCount)

                            Conn.Open()
                            Query20.ExecuteNonQuery()
                            Conn.Close()

                            ' Symbol indices run from 0 to BreakCount inclusive.
                            Dr_contador2 = 0

                            'este grava as linhas dos símbolos dos tipos tematicos range
                            Do While Dr_contador2 < vlr + 1

                                Query18 = New OleDbCommand(sqlSy, Conn)
                                Query18.Parameters.Add("@Indice_Tema", vlrX)
                                Query18.Parameters.Add("@Indice_Mapa", Dr_contador)
                                Query18.Parameters.Add("@Indice_Symbol", Dr_contador2)


                                Query18.Parameters.Add("@Symbol_Type", objClassBreaksRenderer.SymbolType)
                                Query18.Parameters.Add("@Color", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Color)
                                Query18.Parameters.Add("@Size", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Size)
                                Query18.Parameters.Add("@Style", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Style)
                                Query18.Parameters.Add("@Outline", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Outline)
                                Query18.Parameters.Add("@OutlineColor", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).OutlineColor)
                                Query18.Parameters.Add("@Rotation", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Rotation)
                                Query18.Parameters.Add("@Character", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).CharacterIndex)
                                Query18.Parameters.Add("@Fonte", CType(objClassBreaksRenderer.Symbol(Dr_contador2), MapObjectsLT2.IMoSymbol).Font.Name)

                                ' The last symbol has no break of its own. Example: with
                                ' BreakCount = 3, Symbol rows 0 to 2 store Break(0) to Break(2),
                                ' and row 3 stores 0.0.
                                If Dr_contador2 = vlr Then

                                    Query18.Parameters.Add("@Break", 0.0)

                                Else

                                    ' Every other row stores the break value at the same index as
                                    ' the symbol.
                                    Query18.Parameters.Add("@Break", objClassBreaksRenderer.Break(Dr_contador2))

                                End If

                                Conn.Open()
                                Query18.ExecuteNonQuery()
                                Conn.Close()

                                Dr_contador2 += 1

                            Loop

                        ElseIf mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).TipoTematico = "DOT" Then

                            ' Dot-density layers use a DotDensityRenderer from slot 0 of the group
                            ' and write exactly one Dot row.
                            objDotDensityRenderer = New DotDensityRenderer
                            pGroupRenderer2 = New GroupRenderer
                            pGroupRenderer2 = CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Renderer
                            objDotDensityRenderer = CType(pGroupRenderer2.Renderer(0), MapObjectsLT2.DotDensityRenderer)

                            Query18 = New OleDbCommand(sqlDot, Conn)
                            Query18.Parameters.Add("@Indice_Tema", vlrX)
                            Query18.Parameters.Add("@Indice_Mapa", Dr_contador)
                            ' The dot color is stored as the renderer reports it, with no RGB
                            ' split.
                            Query18.Parameters.Add("@DotColor", objDotDensityRenderer.DotColor)
                            Query18.Parameters.Add("@DotSize", objDotDensityRenderer.DotSize)
                            Query18.Parameters.Add("@DotValue", objDotDensityRenderer.DotValue)

                            Conn.Open()
                            Query18.ExecuteNonQuery()
                            Conn.Close()


                        End If

                    ElseIf mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).Tipoprivilia = "TEXTO" Then

                        ' Text layers are cast straight to a LabelRenderer, with no group renderer
                        ' in between.
                        Dim pLabel1 As LabelRenderer
                        pLabel1 = New LabelRenderer
                        ' If the layer's renderer is not a LabelRenderer, the cast throws, and the
                        ' catch ends the rest of this section.
                        pLabel1 = CType(mdlGlobal.frmMapa(Dr_contador).ptema(vlrX).pTema, MapObjectsLT2.MapLayer).Renderer

                        Query18 = New OleDbCommand(sqlLr, Conn)
                        Query18.Parameters.Add("@Indice_Tema", vlrX)
                        Query18.Parameters.Add("@Indice_Mapa", Dr_contador)

                        ' Only the first symbol, Symbol(0), is saved. Its font, color, height,
                        ' rotation and alignments fill the leading columns.
                        Query18.Parameters.Add("@Fonte", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Name)
                        Query18.Parameters.Add("@Color", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Color)
                        Query18.Parameters.Add("@Height", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Height)
                        Query18.Parameters.Add("@Rotation", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Rotation)
                        Query18.Parameters.Add("@Horizontal", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).HorizontalAlignment)
                        Query18.Parameters.Add("@Vertical", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).VerticalAlignment)

                        'se permite ou não duplicação de labels, dedicada mais à representação de labels em linhas
                        Query18.Parameters.Add("@Allow", CType(pLabel1, MapObjectsLT2.LabelRenderer).AllowDuplicates)

                        'Flip para nao virar texto de ponta cabeça
                        Query18.Parameters.Add("@Flip", CType(pLabel1, MapObjectsLT2.LabelRenderer).Flip)

                        'Splined para definir se o texto sobre linhas vai curvar conforme o esquema das linhas
                        Query18.Parameters.Add("@Splined", CType(pLabel1, MapObjectsLT2.LabelRenderer).SplinedText)

                        'Draw informa se renderiza texto com retangulo ou sem este
                        Query18.Parameters.Add("@Draw", CType(pLabel1, MapObjectsLT2.LabelRenderer).DrawBackground)

                        'Field define qual campo está ativo e terá seu conteúdo plotado no mapa como textos
                        Query18.Parameters.Add("@Field", CType(pLabel1, MapObjectsLT2.LabelRenderer).Field)

                        'informações sobre o objeto de fonte a usar para pintar o texto.
                        'Bold define se a fonte é negrito ou não
                        Query18.Parameters.Add("@Bold", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Bold)


                        'Italic define se a fonte é itálico ou não
                        Query18.Parameters.Add("@Italic", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Italic)

                        'Strikethrough define se a fonte é tachada ou não
                        Query18.Parameters.Add("@Strike", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Strikethrough)

                        'Underline define se a font tem sublinhado ou não
                        Query18.Parameters.Add("@Underline", CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Underline)

                        'Size define o tamanho da fonte a ser usada para desenhar o rótulo.
                        Dim size1 As Double
                        ' The font size is converted to Double and bound last, matching the final
                        ' Size column.
                        size1 = Convert.ToDouble(CType(pLabel1, MapObjectsLT2.LabelRenderer).Symbol(0).Font.Size)
                        Query18.Parameters.Add("@Size", size1)
                        Conn.Open()
                        Query18.ExecuteNonQuery()
                        Conn.Close()

                    End If

                    ' Layers whose Tipoprivilia is neither "TEMATICO" nor "TEXTO" reach this point
                    ' having written no rows in this section.
                    vlrX += 1

                Loop

                Dr_contador += 1

            Loop
            ' The connection is disposed only when this last section ends without an exception. On
            ' a failure the catch closes it instead.
            Conn.Dispose()
        Catch Err As Exception

            ' Any failure here stops the remaining thematic rows of all maps. The rows written by
            ' earlier sections stay in the file.
            Conn.Close()
            ErrString = Err.Message
            MessageBox.Show(ErrString, msg(0), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

#End Region

End Class
