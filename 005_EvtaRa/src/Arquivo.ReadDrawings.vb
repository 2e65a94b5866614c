' Loads saved map drawings from an OLE DB database into the per-map state held in
' mdlGlobal.frmMapa. Each reader starts with a select of every row of one table, fills a DataSet,
' closes the connection and reads the rows offline by column position, building MapObjects LT
' rectangles, ellipses, lines or text symbols. Most readers store each result under a map index
' read from the row and raise that map's counter. On any exception a reader closes the connection,
' shows the message, restores the cursor and returns, keeping rows already stored. addTema picks
' raster or vector loading for TemaCorrente and records failures in lista.
Option Strict Off
Option Explicit On


#If (Not IgnorarFuncoesComercias) Then
Imports SandBar

#End If
Partial Public Class Arquivo
#Region "Variaveis Publicas"


	''' <summary>
	''' Read by addTema, so it must be set before that call; its tipo picks the loader, and
	''' File_Path and Nome_Legenda go into the failure text.
	''' </summary>
	Public TemaCorrente As Tema 'Classe do Tema que está sendo adicionado no mapa corrente

	''' <summary>
	''' The readers declare their own local X, and LerMeasure a local Y, which shadow these fields,
	''' so loading drawings leaves them unchanged.
	''' </summary>
	Public X As Integer 'Variável que armazena a localização X do mapa
	Public Y As Integer 'Variável que armazena a localização Y do mapa


	''' <summary>
	''' Each row in LerRectangle and LerExtents gets a fresh Rectangle here before it is stored, so
	''' stored rectangles are separate objects; afterwards the field holds the last row's rectangle.
	''' </summary>
	Public zoom As MapObjectsLT2.Rectangle 'Variavel Declaração do rectangle 
	''' <summary>
	''' LerMeasure replaces linhinha and pontos for each flagged row, so afterwards they refer to
	''' the last flagged map's line and points.
	''' </summary>
	Public linhinha As MapObjectsLT2.Line 'Variavel para medição de area e comprimento
	Public pontos As MapObjectsLT2.Points


	''' <summary>
	''' Used here only in the error handlers, to put the cursor back to default.
	''' </summary>
	Public frmPrincipal As frmPrincipal

#End Region
#Region " Ler do banco de dados os componentes dos mapas "
	''' <summary>
	''' Columns are read by position: 0 slot, 1 Top, 2 Left, 3 Right, 4 Bottom, 5 map index.
	''' </summary>
	Private Sub LerRectangle(ByVal conBDProp As OleDb.OleDbConnection)
		Dim stSQL As String

		Dim atom, indice_arrayatom As Integer
		Dim msgErro As String
		Try
			stSQL = "select * from Rectangle"

			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)

			' Open throws on a connection that is already open, so the caller must pass it closed;
			' that error then goes to the handler, which closes it.
			conBDProp.Open()
			Dim X As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro As New DataSet
			' Fill runs the select and loads the rows, so everything after the Close below works
			' on the in-memory table.
			oleDbLeitor.Fill(registro, "Rectangle")
			conBDProp.Close()

			Dim index As Integer
			Dim conteudo As DataRowCollection = registro.Tables("Rectangle").Rows
			Dim NomedasColunas As DataColumnCollection = registro.Tables("Rectangle").Columns
			Dim contagem As Integer = conteudo.Count - 1

			' With no rows, contagem is -1 and the loop body never runs.
			For index = 0 To contagem

				atom = CInt(conteudo.Item(index).Item(NomedasColunas(0)))
				zoom = New MapObjectsLT2.Rectangle 'Variavel recebe classe rectangle
				zoom.Top = CDbl(conteudo.Item(index).Item(NomedasColunas(1))) 'Adquirna a área Superior do Rectangle
				zoom.Left = CDbl(conteudo.Item(index).Item(NomedasColunas(2))) 'Adquirna a área Esquerda do Rectangle
				zoom.Right = CDbl(conteudo.Item(index).Item(NomedasColunas(3))) 'Adquirna a área Direita do Rectangle
				zoom.Bottom = CDbl(conteudo.Item(index).Item(NomedasColunas(4))) 'Adquirna a área Inferior do Rectangle
				indice_arrayatom = CInt(conteudo.Item(index).Item(NomedasColunas(5)))
				' The counter counts rows, not the highest slot: rows with slots 0, 1 and 5 for
				' map 2 fill rect(0), rect(1) and rect(5) and raise controler by 3; a repeated
				' slot overwrites the earlier rectangle but still counts.
				mdlGlobal.frmMapa(indice_arrayatom).rect(atom) = zoom
				mdlGlobal.frmMapa(indice_arrayatom).controler = mdlGlobal.frmMapa(indice_arrayatom).controler + 1

			Next index

		Catch ex As Exception
			' Close does nothing on a closed connection, so this works whether the failure came
			' before or after the data was read.
			conBDProp.Close()
			msgErro = ex.Message
			MessageBox.Show(msgErro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default

			Exit Sub

		End Try

	End Sub

	''' <summary>
	''' Column order differs from Rectangle: 1 map index, 2 name, 3 Top, 4 Bottom, 5 Left, 6 Right.
	''' </summary>
	Private Sub LerExtents(ByVal conBDProp As OleDb.OleDbConnection)
		Dim stSQL As String

		Dim indice_arrayenvolvente, indice_arrayatom As Integer
		Dim nome As String
		Dim msgErro As String

		stSQL = "select * from Extents"
		Try
			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)
			conBDProp.Open()
			Dim X As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro As New DataSet
			oleDbLeitor.Fill(registro, "Extents")
			conBDProp.Close()

			Dim index As Integer
			Dim conteudo As DataRowCollection = registro.Tables("Extents").Rows
			Dim NomedasColunas As DataColumnCollection = registro.Tables("Extents").Columns
			Dim contagem As Integer = conteudo.Count - 1

			For index = 0 To contagem
				indice_arrayatom = CInt(conteudo.Item(index).Item(NomedasColunas(0)))
				zoom = New MapObjectsLT2.Rectangle 'Variavel recebe classe rectangle
				zoom.Top = CDbl(conteudo.Item(index).Item(NomedasColunas(3))) 'Adquirna a área Superior do Rectangle
				zoom.Left = CDbl(conteudo.Item(index).Item(NomedasColunas(5))) 'Adquirna a área Esquerda do Rectangle
				zoom.Right = CDbl(conteudo.Item(index).Item(NomedasColunas(6))) 'Adquirna a área Direita do Rectangle
				zoom.Bottom = CDbl(conteudo.Item(index).Item(NomedasColunas(4))) 'Adquirna a área Inferior do Rectangle
				indice_arrayenvolvente = CInt(conteudo.Item(index).Item(NomedasColunas(1)))
				nome = CType(conteudo.Item(index).Item(NomedasColunas(2)), String)
				' The slot comes from the map's counter, not from a column: if controleEnvolvente
				' is 2, the row goes into arrayRect(2) and the counter becomes 3, so extents are
				' appended in row order after any already present.
				mdlGlobal.frmMapa(indice_arrayenvolvente).arrayRect(mdlGlobal.frmMapa(indice_arrayenvolvente).controleEnvolvente).nome = nome
				mdlGlobal.frmMapa(indice_arrayenvolvente).arrayRect(mdlGlobal.frmMapa(indice_arrayenvolvente).controleEnvolvente).rect = zoom
				mdlGlobal.frmMapa(indice_arrayenvolvente).controleEnvolvente = mdlGlobal.frmMapa(indice_arrayenvolvente).controleEnvolvente + 1
				' The extent menu is rebuilt after every appended row, not once per map.
				mdlGlobal.frmMapa(indice_arrayenvolvente).atualizaMenuExtent()
			Next index

		Catch ex As Exception
			conBDProp.Close()
			msgErro = ex.Message
			MessageBox.Show(msgErro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default
			Exit Sub

		End Try

	End Sub
	''' <summary>
	''' Columns: 0 slot, 1 X, 2 Y, 3 font name, 4 font size, 5 to 7 red, green and blue, 8 text, 9
	''' map index; point, symbol and string go into three arrays at the same slot.
	''' </summary>
	Private Sub LerTexto(ByVal conBDProp As OleDb.OleDbConnection)
		Dim stSQL As String


		Dim atom, indice_arrayatom As Integer
		Dim msgErro As String
		Dim c_string As String
		stSQL = "select * from Texto"
		Try
			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)
			conBDProp.Open()
			Dim x As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro As New DataSet
			oleDbLeitor.Fill(registro, "Texto")
			conBDProp.Close()

			Dim index As Integer
			Dim conteudo As DataRowCollection = registro.Tables("Texto").Rows
			Dim NomedasColunas As DataColumnCollection = registro.Tables("Texto").Columns
			Dim contagem As Integer = conteudo.Count - 1

			For index = 0 To contagem
				atom = CInt(conteudo.Item(index).Item(NomedasColunas(0)))
				Dim Ponto1 As MapObjectsLT2.Point
				' A new font and symbol per row keep the stored symbols from sharing one object.
				Dim font As New stdole.StdFont()

				Dim texto As New MapObjectsLT2.TextSymbol()
				Ponto1 = New MapObjectsLT2.Point
				Ponto1.X = CDbl(conteudo.Item(index).Item(NomedasColunas(1))) 'Adquirna a área Superior do Point
				Ponto1.Y = CDbl(conteudo.Item(index).Item(NomedasColunas(2))) 'Adquirna a área Superior do Point
				font.Name = CStr(conteudo.Item(index).Item(NomedasColunas(3)))
				font.Size = CDec(conteudo.Item(index).Item(NomedasColunas(4)))
				texto.Font = font
				' RGB packs red + 256 * green + 65536 * blue; for 0, 128, 255 that is 0 + 32768 +
				' 16711680 = 16744448, which CUInt passes on as an unsigned value.
				texto.Color = CUInt(RGB(CInt(conteudo.Item(index).Item(NomedasColunas(5))), CInt(conteudo.Item(index).Item(NomedasColunas(6))), CInt(conteudo.Item(index).Item(NomedasColunas(7)))))
				texto.Height = 0
				' The vertical alignment value here is 6, while LerTextPoint uses 2.
				texto.VerticalAlignment = CType(6, MapObjectsLT2.AlignmentConstants)

				c_string = CType(conteudo.Item(index).Item(NomedasColunas(8)), String)
				indice_arrayatom = CType(conteudo.Item(index).Item(NomedasColunas(9)), Integer)
				mdlGlobal.frmMapa(indice_arrayatom).Ponto(atom) = Ponto1
				mdlGlobal.frmMapa(indice_arrayatom).Texto(atom) = texto
				mdlGlobal.frmMapa(indice_arrayatom).teto(atom) = c_string
				' controlet counts the text rows read for this map.
				mdlGlobal.frmMapa(indice_arrayatom).controlet = mdlGlobal.frmMapa(indice_arrayatom).controlet + 1
			Next index

		Catch ex As Exception
			conBDProp.Close()
			msgErro = ex.Message
			MessageBox.Show(msgErro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default
			Exit Sub

		End Try

	End Sub
	''' <summary>
	''' Uses the same column layout as LerTexto but fills the pontotexto, textoponto and
	''' textopontostring arrays and the controlep counter.
	''' </summary>
	Private Sub LerTextPoint(ByVal conBDProp As OleDb.OleDbConnection)
		Dim stSQL As String

		Dim atom, indice_arrayatom As Integer
		Dim msgErro As String
		Dim string1 As String

		stSQL = "select * from TextPoint"
		Try
			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)
			conBDProp.Open()
			Dim X As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro As New DataSet
			oleDbLeitor.Fill(registro, "TextPoint")
			conBDProp.Close()

			Dim index As Integer
			Dim conteudo As DataRowCollection = registro.Tables("TextPoint").Rows
			Dim NomedasColunas As DataColumnCollection = registro.Tables("TextPoint").Columns
			Dim contagem As Integer = conteudo.Count - 1

			For index = 0 To contagem
				atom = CInt(conteudo.Item(index).Item(NomedasColunas(0)))
				Dim Ponto1 As MapObjectsLT2.Point
				Dim font As New stdole.StdFont()
				Dim texto As New MapObjectsLT2.TextSymbol()

				Ponto1 = New MapObjectsLT2.Point : Ponto1.X = CDbl(conteudo.Item(index).Item(NomedasColunas(1))) 'Adquirna a área Superior do Point
				Ponto1.Y = CDbl(conteudo.Item(index).Item(NomedasColunas(2))) 'Adquirna a área Superior do Point
				font.Name = CStr(conteudo.Item(index).Item(NomedasColunas(3)))
				font.Size = CDec(conteudo.Item(index).Item(NomedasColunas(4)))
				texto.Font = font
				texto.Color = CUInt(RGB(CInt(conteudo.Item(index).Item(NomedasColunas(5))), CInt(conteudo.Item(index).Item(NomedasColunas(6))), CInt(conteudo.Item(index).Item(NomedasColunas(7)))))
				texto.Height = 0
				' Besides the different vertical value, these symbols also get a horizontal
				' alignment, which LerTexto leaves unset.
				texto.VerticalAlignment = CType(2, MapObjectsLT2.AlignmentConstants)

				texto.HorizontalAlignment = MapObjectsLT2.AlignmentConstants.moAlignCenter   ' centred over its mark, as the Point Text tool draws it

				string1 = CType(conteudo.Item(index).Item(NomedasColunas(8)), String)
				indice_arrayatom = CType(conteudo.Item(index).Item(NomedasColunas(9)), Integer)
				mdlGlobal.frmMapa(indice_arrayatom).pontotexto(atom) = Ponto1
				mdlGlobal.frmMapa(indice_arrayatom).textoponto(atom) = texto
				mdlGlobal.frmMapa(indice_arrayatom).textopontostring(atom) = string1
				mdlGlobal.frmMapa(indice_arrayatom).controlep = mdlGlobal.frmMapa(indice_arrayatom).controlep + 1
			Next index

		Catch ex As Exception
			conBDProp.Close()
			msgErro = ex.Message
			MessageBox.Show(msgErro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default
			Exit Sub
		End Try

	End Sub
	''' <summary>
	''' Same column layout as LerRectangle; the ellipse is created inside the loop so each slot gets
	''' its own object.
	''' </summary>
	Private Sub LerElipse(ByVal conBDProp As OleDb.OleDbConnection)
		Dim stSQL As String

		Dim atom, indice_arrayatom As Integer
		Dim msgErro As String
		stSQL = "select * from Elipse"
		Try

			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)

			conBDProp.Open()
			Dim X As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro As New DataSet
			oleDbLeitor.Fill(registro, "Elipse")
			conBDProp.Close()

			Dim index As Integer
			Dim conteudo As DataRowCollection = registro.Tables("Elipse").Rows
			Dim NomedasColunas As DataColumnCollection = registro.Tables("Elipse").Columns
			Dim contagem As Integer = conteudo.Count - 1

			For index = 0 To contagem
				Dim Elipse1 As New MapObjectsLT2.Ellipse 'Variavel recebe classe ellipse
				atom = CInt(conteudo.Item(index).Item(NomedasColunas(0)))
				Elipse1.Top = CDbl(conteudo.Item(index).Item(NomedasColunas(1))) 'Adquirna a área Superior da Ellipse
				Elipse1.Left = CDbl(conteudo.Item(index).Item(NomedasColunas(2))) 'Adquirna a área Esquerda da Ellipse
				Elipse1.Right = CDbl(conteudo.Item(index).Item(NomedasColunas(3))) 'Adquirna a área Direita da Ellipse
				Elipse1.Bottom = CDbl(conteudo.Item(index).Item(NomedasColunas(4))) 'Adquirna a área Inferior da Ellipse
				indice_arrayatom = CInt(conteudo.Item(index).Item(NomedasColunas(5)))
				mdlGlobal.frmMapa(indice_arrayatom).Elipse(atom) = Elipse1
				mdlGlobal.frmMapa(indice_arrayatom).controlee = mdlGlobal.frmMapa(indice_arrayatom).controlee + 1
			Next index

		Catch ex As Exception
			conBDProp.Close()
			msgErro = ex.Message
			MessageBox.Show(msgErro, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default
			Exit Sub
		End Try
	End Sub
	''' <summary>
	''' Column 8 of Measure is a flag; for each flagged row a second query reads PontoMeasure,
	''' taking X from column 1 and Y from column 2, and the resulting line becomes that map's
	''' linham.
	''' </summary>
	Private Sub LerMeasure(ByVal conBDProp As OleDb.OleDbConnection)
		Dim I As Integer
		Dim conteudo As DataRowCollection
		Dim NomedasColunas As DataColumnCollection
		Dim contagem, ci As Integer
		Dim stSQL, stSQL2 As String
		Dim instruction_message As String
		stSQL = "select * from Measure"
		stSQL2 = "select * from PontoMeasure where Indice_Mapa = @indice_mapa"
		Try
			Dim oleDbComando As New OleDb.OleDbCommand(stSQL, conBDProp)
			Dim oleDbLeitor As New OleDb.OleDbDataAdapter(oleDbComando)
			conBDProp.Open()
			Dim X As Integer = oleDbLeitor.SelectCommand.ExecuteNonQuery

			Dim registro1 As New DataSet
			oleDbLeitor.Fill(registro1, "Measure")
			conBDProp.Close()

			conteudo = registro1.Tables("Measure").Rows
			NomedasColunas = registro1.Tables("Measure").Columns
			contagem = conteudo.Count - 1

			For I = 0 To contagem
				' The map is chosen by row position I, not by a column: if the third Measure row
				' (I = 2) is flagged, points are queried with value 2 and frmMapa(2).linham is
				' set. Unflagged rows leave their map's linham as it was.
				If CType(conteudo.Item(I).Item(NomedasColunas(8)), Boolean) = True Then

					Dim oleDbComando1 As New OleDb.OleDbCommand(stSQL2, conBDProp)
					' OleDb binds parameters by position, so this one value fills the single
					' placeholder whatever its name.
					oleDbComando1.Parameters.Add("@indice_mapa", I)
					Dim oleDbLeitor1 As New OleDb.OleDbDataAdapter(oleDbComando1)

					' The connection is opened and closed again for each flagged row.
					conBDProp.Open()
					Dim Y As Integer = oleDbLeitor1.SelectCommand.ExecuteNonQuery()
					Dim registro As New DataSet
					oleDbLeitor1.Fill(registro, "PontoMeasure")
					conBDProp.Close()

					Dim Reg As DataRowCollection = registro.Tables("PontoMeasure").Rows
					Dim NomedCol As DataColumnCollection = registro.Tables("PontoMeasure").Columns
					pontos = New MapObjectsLT2.Points
					linhinha = New MapObjectsLT2.Line
					For ci = 0 To Reg.Count - 1
						Dim P1 As New MapObjectsLT2.Point
						P1.X = CDbl(Reg.Item(ci).Item(NomedCol(1)))
						P1.Y = CDbl(Reg.Item(ci).Item(NomedCol(2)))
						' Each flagged map gets its own pontos collection, filled with the points
						' the query returns.
						pontos.Add(P1)
					Next
					' A new linhinha object is assigned to each flagged map.
					linhinha.Parts = pontos

					' If the query returned no points, the line's Parts is an empty collection.
					mdlGlobal.frmMapa(I).linham = linhinha
				End If
			Next
		Catch ex As Exception
			' An error on any flagged row ends the loop, and maps already given a line keep it.
			conBDProp.Close()
			instruction_message = ex.Message
			MessageBox.Show(instruction_message, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
			frmPrincipal.Cursor = Cursors.Default
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' Returns True unless the chosen loader fails; on failure it shows the file path, appends a
	''' line with path and legend name to lista, and returns False.
	''' </summary>
	Private Function addTema() As Boolean
		addTema = True
		' Only tipo "IMAGEM" goes to addRaster; every other value, empty included, goes to
		' addVetorial.
		Select Case TemaCorrente.tipo
			Case "IMAGEM"
				If Not addRaster() Then
					MsgBox(msg(9) & TemaCorrente.File_Path, MsgBoxStyle.Critical, msg(1))
					addTema = False
					lista.Add(msg(6) & TemaCorrente.File_Path & msg(7) & TemaCorrente.Nome_Legenda)
				End If
			Case Else
				If Not addVetorial() Then
					MsgBox(msg(8) & TemaCorrente.File_Path, MsgBoxStyle.Critical, msg(1))
					addTema = False
					lista.Add(msg(6) & TemaCorrente.File_Path & msg(7) & TemaCorrente.Nome_Legenda)
				End If
		End Select

	End Function

#End Region

End Class
