Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.IO
Imports MapObjectsLT2
Imports System.Math
Imports AxMapObjectsLT2
Imports MOLTScaleBar
Imports System.Object

Partial Public Class Arquivo

#Region " lerArquivo "
    Private Sub lerArquivo()
        Dim nomeArquivo As String
        ' The name is stored without extension, e.g. path "C:\proj" and nomeArquivo "bacia" give
        ' "C:\proj\bacia.gmp".
        nomeArquivo = Me.path & "\" & Me.nomeArquivo & ".gmp"
        lerDados(nomeArquivo)
    End Sub

    ''' <summary>
    ''' Each Ler step catches and shows its own errors, so a failing step does not stop the
    ''' following ones; only the version check ends the load early.
    ''' </summary>
    Private Sub lerDados(ByVal nomeArquivo As String)

        Me.frmPrincipal.Cursor = Cursors.WaitCursor

        ''instânciar Retângulo Zoom atual de uso
        'cria variável com retângulo vazio
        Dim ret As New MapObjectsLT2.RectangleClass
        ' zoom starts as a new empty rectangle on every load.
        Me.zoom = ret

        ''CONEXÃO Microsoft.Jet - Não se pode Utilizar o System.Data.SqlClient
        Dim conBDProp As New System.Data.OleDb.OleDbConnection

        ' The Jet 4.0 OLE DB provider is only available to 32-bit processes. Share Deny None lets
        ' other processes open the same file while it is read.
        conBDProp.ConnectionString = _
            "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Password="""";" & _
            "User ID=Admin;" & _
            "Data Source=" & nomeArquivo & ";" & _
            "Mode=Share Deny None;" & _
            "Extended Properties="""";" & _
            "Jet OLEDB:System database="""";" & _
            "Jet OLEDB:Registry Path="""";" & _
            "Jet OLEDB:Database Password="""";" & _
            "Jet OLEDB:Engine Type=4;" & _
            "Jet OLEDB:Database Locking Mode=0;" & _
            "Jet OLEDB:Global Partial Bulk Ops=2;" & _
            "Jet OLEDB:Global Bulk Transactions=1;" & _
            "Jet OLEDB:New Database Password="""";" & _
            "Jet OLEDB:Create System Database=False;" & _
            "Jet OLEDB:Encrypt Database=False;" & _
            "Jet OLEDB:Don't Copy Locale on Compact=False;" & _
            "Jet OLEDB:Compact Without Replica Repair=False;" & _
            "Jet OLEDB:SFP=False"

        'criando Workspace do Arquivo
        LerWorkspace(conBDProp)
        'criando Conexão do Arquivo
        If Versao = "1.0/2005" Or Versao = "1.1/2005" Or Versao = "1.2/2006" Or Versao = "1.3/2009" Then
            LerConexao(conBDProp)
        Else
            ' Versions not listed above stop the load here with ok = False, before any map window
            ' is created; Versao is read by LerWorkspace, which therefore has to run first.
            MsgBox(msg(2), 48, msg(1))
            ok = False
            Me.frmPrincipal.Cursor = Cursors.Default
            Exit Sub
        End If

        'criando Map do Arquivo
        LerMapa(conBDProp)
        'criando Legenda do Arquivo
        LerLegenda(conBDProp)
        'criando Escala do Arquivo
        LerEscala(conBDProp)
        'criando Tema do Arquivo
        LerTema(conBDProp)
        'criando Zoom ao Arquivo
        LerZoom(conBDProp)

        ' Extents and Tabela are only read for these two versions; a new version string must be
        ' added both here and in the check above.
        If Versao = "1.2/2006" Or Versao = "1.3/2009" Then
            'criando Extents of Layers ao Arquivo
            LerExtents(conBDProp)
            'criando Tabela ao Arquivo
            LerTabelaDados(conBDProp)
        End If

        'criando Circulo no Arquivo
        LerRadius(conBDProp)
        'criando Retangulos no Arquivo
        LerRectangle(conBDProp)
        'criando Elipses no Arquivo
        LerElipse(conBDProp)
        'criando Texto no Arquivo
        LerTexto(conBDProp)
        'criando TextPoint no Arquivo
        LerTextPoint(conBDProp)

        Me.frmPrincipal.Cursor = Cursors.Default

    End Sub
#End Region

#Region " LerWorkspace "
    Private Sub LerWorkspace(ByVal conBDProp As System.Data.OleDb.OleDbConnection)
        'Responsável por ler/recuperar informações salvas em um arquivo (.GMP)
        'Assim, recuperando os seu estado anterior salvo - LerWorkspace
        Dim sSql As String = "select * from Workspace"
        ' Every reader opens and closes the shared connection itself, and LerTema calls other
        ' readers between its own reads; a reader that returned with the connection still open
        ' would make the next Open throw.
        Try
            'Instância variável COMMAND para executar consulta na tabela
            Dim comSQLProp As New OleDb.OleDbCommand(sSql, conBDProp)
            'Instância variável ADAPTER responsável por ler as informações de uma tabela.
            Dim daSQLProp As New OleDb.OleDbDataAdapter(comSQLProp)
            conBDProp.Open()
            ' The result of this call is discarded and Fill does the actual read; since the
            ' connection is already open, Fill leaves it open until Close.
            daSQLProp.SelectCommand.ExecuteNonQuery()
            'Instância variável DATASET - Coleção de DataTables
            Dim dsSQLProp As New DataSet()
            'Faz a leitura de toda a tabela WORKSPACE pelo ADAPTER
            daSQLProp.Fill(dsSQLProp, "Workspace")
            conBDProp.Close()
            Dim ColProp As DataColumn
            ' Only the first row is read. An empty table or a null column throws here, the error
            ' is shown, and the remaining fields keep their previous values.
            Dim linhaProp As DataRow = dsSQLProp.Tables("Workspace").Rows(0)
            'Ler o Estado Preferencial da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Estado")
            Me.Estado = linhaProp(ColProp)
            'Ler a Largura Preferencial da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Largura")
            Me.Largura = linhaProp(ColProp)
            'Ler a Altura Preferencial da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Altura")
            Me.Altura = linhaProp(ColProp)
            'Ler a Posição (X) Preferencial da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("X")
            Me.X = linhaProp(ColProp)
            'Ler a Posição (Y) Preferencial Preferencial da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Y")
            Me.Y = linhaProp(ColProp)
            'Ler o Layout da Toolbar da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Layout")
            Me.layoutToolbar = linhaProp(ColProp)
            'Ler o Número do Mapa Atual da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Mapa_Corrente")
            Me.Mapa_Corrente = linhaProp(ColProp)
            'Ler a Versão do Arquivo da Tabela WORKSPACE salva no arquivo (.GMP)
            ColProp = dsSQLProp.Tables("Workspace").Columns("Versao")
            Me.Versao = linhaProp(ColProp)
        Catch ex As Exception
            conBDProp.Close()
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " LerConexao "
    Private Sub LerConexao(ByVal conBDProp As System.Data.OleDb.OleDbConnection)
        Dim sSql As String = "select * from Conexao"
        Try
            'Instância variável COMMAND para executar consulta na tabela
            Dim comSQLProp As New OleDb.OleDbCommand(sSql, conBDProp)

            'Instância variável ADAPTER responsável por ler as informações de uma tabela.
            Dim daSQLProp As New OleDb.OleDbDataAdapter(comSQLProp)

            conBDProp.Open()
            daSQLProp.SelectCommand.ExecuteNonQuery()

            'Instância variável DATASET - Coleção de DataTables
            Dim dsSQLProp As New DataSet()

            'Faz a leitura de toda a tabela CONEXAO pelo ADAPTER
            daSQLProp.Fill(dsSQLProp, "Conexao")
            conBDProp.Close()

            Dim ColProp As System.Data.DataColumnCollection
            Dim linhaProp As System.Data.DataRowCollection = dsSQLProp.Tables("Conexao").Rows
            ColProp = dsSQLProp.Tables("Conexao").Columns
            Dim nlinha As Integer = dsSQLProp.Tables("Conexao").Rows.Count
            Dim conta As Integer
            For conta = 0 To nlinha - 1
                ' Column 1 holds the connection name, column 2 its folder and column 3 the Ativa
                ' flag.
                Dim folder As New System.IO.DirectoryInfo(linhaProp(conta)(ColProp(2)))
                If folder.Exists Then
                    ' Only the folder itself is searched; shapefiles kept only in subfolders count
                    ' as none and lead to the prompt below.
                    Dim files() As String = IO.Directory.GetFiles(linhaProp(conta)(ColProp(2)), "*.shp")
                    Dim numFiles As Integer = files.Length
                    If numFiles > 0 Then
                            pconexao(contaconexao).Name = linhaProp(conta)(ColProp(1))
                            pconexao(contaconexao).Path = linhaProp(conta)(ColProp(2))
                            pconexao(contaconexao).Ativa = linhaProp(conta)(ColProp(3))
                            ' Indice keeps the row number in Conexao, not the position in
                            ' pconexao, because layers refer to their connection by that row
                            ' number and rejected rows leave gaps.
                            pconexao(contaconexao).Indice = conta
                            ' pathconection is only set for folders accepted without a prompt, so
                            ' it ends up holding the last such folder.
                            pathconection = pconexao(contaconexao).Path
                        ' contaconexao only advances when a folder is accepted; cancelling a
                        ' prompt drops that connection, and its layers then keep their saved
                        ' paths.
                        contaconexao += 1
                    Else
                        ' Style 1 shows OK and Cancel; only OK opens the dialog to repoint the
                        ' folder.
                        If MsgBox(msg(3) & linhaProp(conta)(ColProp(2)) & msg(4), 1, msg(1)) = MsgBoxResult.Ok Then
                            Dim nfrm As New frmAlteraConexao
                            nfrm.lbConnection.Text = linhaProp(conta)(ColProp(1))
                            nfrm.txtAtual.Text = linhaProp(conta)(ColProp(2))
                                nfrm.txtNew.Text = linhaProp(conta)(ColProp(2))
                                nfrm.qualquee = conta
                            nfrm.ShowDialog()
                            If nfrm.ok = True Then
                                    pconexao(contaconexao).Name = linhaProp(conta)(ColProp(1))
                                    pconexao(contaconexao).Path = nfrm.txtNew.Text
                                    pconexao(contaconexao).Ativa = linhaProp(conta)(ColProp(3))
                                    pconexao(contaconexao).Indice = conta
                                    contaconexao += 1
                            End If
                        End If
                    End If
                Else
                    If MsgBox(linhaProp(conta)(ColProp(2)) & msg(5), 1, msg(1)) = MsgBoxResult.Ok Then
                        Dim nfrm As New frmAlteraConexao
                        nfrm.lbConnection.Text = linhaProp(conta)(ColProp(1))
                        nfrm.txtAtual.Text = linhaProp(conta)(ColProp(2))

                        nfrm.qualquee = conta
                        nfrm.ShowDialog()
                        If nfrm.ok = True Then
                            pconexao(contaconexao).Name = linhaProp(conta)(ColProp(1))
                            pconexao(contaconexao).Path = nfrm.txtNew.Text
                            pconexao(contaconexao).Ativa = linhaProp(conta)(ColProp(3))
                            pconexao(contaconexao).Indice = conta
                            contaconexao += 1
                        End If
                    End If
                End If
                folder = Nothing
            Next
        Catch ex As Exception
            conBDProp.Close()
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " LerMapa "
    Private Sub LerMapa(ByVal conBDProp As System.Data.OleDb.OleDbConnection)
        'Responsável por ler/recuperar informações salvas em um arquivo (.GMP)
        'Assim, recuperando os seu estado anterior salvo - LerMapa
        Dim sSql As String = "select * from Mapa"
        Try
            'Instância variável COMMAND para executar consulta na tabela
            Dim comSQLProp As New OleDb.OleDbCommand(sSql, conBDProp)

            'Instância variável ADAPTER responsável por ler as informações de uma tabela.
            Dim daSQLProp As New OleDb.OleDbDataAdapter(comSQLProp)

            conBDProp.Open()
            daSQLProp.SelectCommand.ExecuteNonQuery()

            'Instância variável DATASET - Coleção de DataTables
            Dim dsSQLProp As New DataSet()

            'Faz a leitura de toda a tabela MAPA pelo ADAPTER
            daSQLProp.Fill(dsSQLProp, "Mapa")
            conBDProp.Close()

            Dim ColProp As System.Data.DataColumnCollection
            Dim linhaProp As System.Data.DataRowCollection = dsSQLProp.Tables("Mapa").Rows
            ColProp = dsSQLProp.Tables("Mapa").Columns

            Dim nlinha As Integer = dsSQLProp.Tables("Mapa").Rows.Count
            Dim conta As Integer

            Dim i As Integer
            For conta = 0 To nlinha - 1
                'Instância um novo FORM de MAPA 
                mdlGlobal.frmMapa(conta) = New frmMapa(Me.frmPrincipal)
                mdlGlobal.frmMapa(conta).indice = conta

                'Escolhe o FORM Principal como PAI
                mdlGlobal.frmMapa(conta).MdiParent = Me.frmPrincipal

                'Atribui informações no FORM de MAPA
                mdlGlobal.frmMapa(conta).Text = linhaProp(conta)(ColProp(1))
                mdlGlobal.frmMapa(conta).Width = linhaProp(conta)(ColProp(2))
                mdlGlobal.frmMapa(conta).Height = linhaProp(conta)(ColProp(3))

                'Atribui informações referente ao Componente MAP ao Form Map1
                Dim co As System.Drawing.Color
                co = New System.Drawing.Color
                Dim altera As Color
                altera = co
                i = linhaProp(conta)(ColProp(6)) 'retorna a cor em Integer
                ' Colours are stored as packed ARGB integers; -16777216 (&HFF000000) gives opaque
                ' black, while 0 gives fully transparent black.
                co = System.Drawing.Color.FromArgb(i)
                mdlGlobal.frmMapa(conta).Map1.BackColor = co

                'Atribui informações referente ao Componente ESCALA
                co = New System.Drawing.Color
                altera = co
                i = linhaProp(conta)(ColProp(7)) 'retorna a cor em Integer
                co = System.Drawing.Color.FromArgb(i)
                ' One saved colour drives both scale bars and both panels.
                mdlGlobal.frmMapa(conta).Escala.CtlBackColor = co
                mdlGlobal.frmMapa(conta).Escala2.CtlBackColor = co
                mdlGlobal.frmMapa(conta).PanelEscala.BackColor = co
                mdlGlobal.frmMapa(conta).PanelMove.BackColor = co


                contamapa += 1

                Dim state As String = linhaProp(conta)(ColProp(8))
                mdlGlobal.frmMapa(conta).WindowState = linhaProp(conta)(ColProp(8))

                'Atribui informações referente ao Componente FORM MAPA
                mdlGlobal.frmMapa(conta).StartPosition = FormStartPosition.Manual
                ' StartPosition Manual above is what lets these saved coordinates take effect when
                ' the form is shown.
                mdlGlobal.frmMapa(conta).Left = linhaProp(conta)(ColProp(4))
                mdlGlobal.frmMapa(conta).Top = linhaProp(conta)(ColProp(5))
            Next

        Catch ex As Exception
            conBDProp.Close()
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "LerTemas"
    Private Sub LerTema(ByVal conBDProp As System.Data.OleDb.OleDbConnection)
        ' Both lists are recreated on each load so layers and missing-file messages from an
        ' earlier file are not carried over.
        Me.arrayStatusTemas = New ArrayList
        lista = New System.Collections.ArrayList
        Dim sSql As String = "select * from Tema"
        Try
            'Instância variável COMMAND para executar consulta na tabela
            Dim comSQLProp As New OleDb.OleDbCommand(sSql, conBDProp)

            'Instância variável ADAPTER responsável por ler as informações de uma tabela.
            Dim daSQLProp As New OleDb.OleDbDataAdapter(comSQLProp)

            conBDProp.Open()
            daSQLProp.SelectCommand.ExecuteNonQuery()

            'Instância variável DATASET - Coleção de DataTables
            Dim dsSQLProp As New DataSet()
            'Faz a leitura de toda a tabela TEMA pelo ADAPTER
            daSQLProp.Fill(dsSQLProp, "Tema")
            conBDProp.Close()
            Dim ColProp As System.Data.DataColumnCollection
            Dim linhaProp As System.Data.DataRowCollection = dsSQLProp.Tables("Tema").Rows
            ColProp = dsSQLProp.Tables("Tema").Columns
            Dim nlinha As Integer = dsSQLProp.Tables("Tema").Rows.Count
            Dim conta As Integer

            For conta = 0 To nlinha - 1
                ' Columns are read by position, so the Tema column order must not change.
                ' TemaCorrente is reused for every row without being cleared; for versions before
                ' 1.2/2006 indiceGeral is not read and keeps the previous row's value.
                TemaCorrente.Indice = linhaProp(conta)(ColProp(0)) 'Ler o Indice do tema
                TemaCorrente.tipo = linhaProp(conta)(ColProp(1)) 'Ler o Tipo - TABELA,IMAGEM,...
                TemaCorrente.File_Path = linhaProp(conta)(ColProp(2)) 'Ler o Path do Arquivo
                TemaCorrente.Transparent = linhaProp(conta)(ColProp(3)) 'Ler se a Cor de Transparencia está ou não habilitado
                TemaCorrente.TransColor = linhaProp(conta)(ColProp(4)) 'Ler a Cor de Transparencia
                TemaCorrente.Update = linhaProp(conta)(ColProp(5)) 'Faz Update do Tema
                TemaCorrente.EscalaMin = linhaProp(conta)(ColProp(6)) 'Ler a Escala Mínima de Exibição
                TemaCorrente.EscalaMax = linhaProp(conta)(ColProp(7)) 'Ler a Escala Máxima de Exibição
                TemaCorrente.blnTema = linhaProp(conta)(ColProp(8)) 'Determina se o Tema na Legenda está Visível ou Invisível
                TemaCorrente.blnTemaE = linhaProp(conta)(ColProp(9)) 'Determina as informações do Tema na Legenda está Visível ou Invisível
                TemaCorrente.blnTemaV = linhaProp(conta)(ColProp(10)) 'Determina a informação do ToolTip está Visível ou Invisível
                TemaCorrente.blnLabel = linhaProp(conta)(ColProp(11)) 'Determina a informação dos Rótulos na legenda está Visível ou Invisível
                TemaCorrente.Nome_Legenda = linhaProp(conta)(ColProp(12)) 'Ler o Nome do Tema da Legenda
                TemaCorrente.Mapa_Indice = linhaProp(conta)(ColProp(13)) 'Ler o Indice Mapa-Tema
                TemaCorrente.TipoPrivilia = linhaProp(conta)(ColProp(14)) 'Ler o Tipo Privilia-Tema
                TemaCorrente.TipoTematico = linhaProp(conta)(ColProp(15)) 'Ler o Tipo Tematico-Tema
                TemaCorrente.TipoRange = linhaProp(conta)(ColProp(16)) 'Ler o Tipo Range-Tema
                TemaCorrente.Ativo = linhaProp(conta)(ColProp(17)) 'Ler se o Tema está Ativo
                TemaCorrente.StringQuery = linhaProp(conta)(ColProp(18)) 'Ler a StringQuery do Tema
                TemaCorrente.CampoTematico = linhaProp(conta)(ColProp(19)) 'Ler o Campo Tematico do Tema
                TemaCorrente.Conexao = linhaProp(conta)(ColProp(20)) 'Ler a Conexao do Tema
                If Versao = "1.2/2006" Or Versao = "1.3/2009" Then TemaCorrente.indiceGeral = linhaProp(conta)(ColProp(21)) 'Ler o IndiceGeral do Tema
                ' Image layers keep their saved path and have no symbol, label or thematic
                ' settings read.
                If TemaCorrente.tipo <> "IMAGEM" Then
                    Dim i As Integer
                    ' Entries in pconexao are only added for accepted folders, so the entry for
                    ' saved connection row k sits at position k or lower; scanning 0 To Conexao is
                    ' enough to find it by Indice.
                    For i = 0 To Me.TemaCorrente.Conexao
                        If Me.TemaCorrente.Conexao = pconexao(i).Indice Then
                            ' Keeps only the file name of the saved path and puts it under the
                            ' connection's current folder, e.g. "C:\old\rios.shp" with folder
                            ' "D:\dados" gives "D:\dados\rios.shp". With no matching connection
                            ' the saved path is kept.
                            TemaCorrente.File_Path = pconexao(i).Path & TemaCorrente.File_Path.Substring(TemaCorrente.File_Path.LastIndexOfAny("\/".ToCharArray()))
                        End If
                    Next
                    'recuperando dados referente ao PTEMA
                    LerPTema(conBDProp, TemaCorrente.Indice, TemaCorrente.Mapa_Indice)
                    'recuperando dados referente ao PLABEL
                    LerPLabel(conBDProp, TemaCorrente.Indice, TemaCorrente.Mapa_Indice)
                    ' Only TEXTO and TEMATICO layers have extra settings; a TEMATICO layer whose
                    ' TipoTematico is neither RANGE nor DOT gets none.
                    If TemaCorrente.TipoPrivilia = "TEXTO" Then
                        'recuperando dados referente ao LABELRENDER
                        LerLabelRender(conBDProp, TemaCorrente.Indice, TemaCorrente.Mapa_Indice)
                    ElseIf TemaCorrente.TipoPrivilia = "TEMATICO" Then 'aqui pode ser tambem pelo tema.TipoTematico
                        If TemaCorrente.TipoTematico = "RANGE" Then
                            'recuperando dados referente ao TEMATICO
                            LerTematico(conBDProp, TemaCorrente.Indice, TemaCorrente.Mapa_Indice)
                        ElseIf TemaCorrente.TipoTematico = "DOT" Then
                            'recuperando dados referente ao DOT
                            LerDot(conBDProp, TemaCorrente.Indice, TemaCorrente.Mapa_Indice)
                        End If
                    End If
                End If
                ' The file check comes after the settings are read, so PTemaCorrente already holds
                ' this layer's symbol when addTema runs.
                Dim folder As New System.IO.FileInfo(TemaCorrente.File_Path)
                Dim ds As statusTema = Nothing
                If folder.Exists Then
                    ds.status = addTema()
                    ' Only layers that addTema reports as added are recorded.
                    If ds.status = True Then
                        ds.indiceMapa = TemaCorrente.Mapa_Indice
                        ' The new layer is taken to be the last one in Map1.Layers of its map, and
                        ' ptema is read with the same index, so ptema must stay parallel to
                        ' Layers.
                        ds.indiceTema = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).Map1.Layers.Count - 1
                        ds.indiceTemaGeral = TemaCorrente.indiceGeral
                        ds.nome = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).ptema(ds.indiceTema).NomeLegenda
                        ds.file = mdlGlobal.frmMapa(TemaCorrente.Mapa_Indice).ptema(ds.indiceTema).Path
                        Me.arrayStatusTemas.Add(ds)
                    End If
                Else
                    ' A missing file skips the layer: it goes to lista for the user and gets no
                    ' entry in arrayStatusTemas.
                    lista.Add(msg(6) & TemaCorrente.File_Path & msg(7) & TemaCorrente.Nome_Legenda)
                    ds.status = False
                End If
            Next

        Catch ex As Exception
            ' An error here ends the loop, so later rows are not loaded while layers already added
            ' stay on their maps.
            conBDProp.Close()
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " LerPTema "
    Private Sub LerPTema(ByVal conBDProp As System.Data.OleDb.OleDbConnection, ByVal Indice_tema As Integer, ByVal Indice_mapa As Integer)
        'Responsável por ler/recuperar informações salvas em um arquivo (.GMP)
        'Assim, recuperando os seu estado anterior salvo - LerPTema
        Dim sSql As String = "select * from PTema where Indice_Mapa = @mapa and Indice_Tema = @tema"
        Try
            'Instância variável COMMAND para executar consulta na tabela
            Dim comSQLProp As New OleDb.OleDbCommand(sSql, conBDProp)
            ' OLE DB binds parameters by position, not by name, so these two Add calls must stay
            ' in the same order as @mapa and @tema appear in the query text.
            comSQLProp.Parameters.Add("@mapa", CObj(Indice_mapa))
            comSQLProp.Parameters.Add("@tema", CObj(Indice_tema))
            'Instância variável ADAPTER responsável por ler as informações de uma tabela.
            Dim daSQLProp As New OleDb.OleDbDataAdapter(comSQLProp)

            conBDProp.Open()
            daSQLProp.SelectCommand.ExecuteNonQuery()

            'Instância variável DATASET - Coleção de DataTables
            Dim dsSQLProp As New DataSet()

            'Faz a leitura de toda a tabela PTEMA pelo ADAPTER
            daSQLProp.Fill(dsSQLProp, "PTema")
            conBDProp.Close()

            Dim ColProp As System.Data.DataColumnCollection
            Dim linhaProp As System.Data.DataRowCollection = dsSQLProp.Tables("PTema").Rows
            ColProp = dsSQLProp.Tables("PTema").Columns
            ' Only the first matching row is used; with no row this throws, the error is shown,
            ' PTemaCorrente keeps the previous layer's values and LerTema carries on with this
            ' layer.
            PTemaCorrente.Indice_Tema = linhaProp(0)(ColProp(0))
            PTemaCorrente.Indice_Mapa = linhaProp(0)(ColProp(1))
            ' Symbol colours are stored as separate R, G and B columns, unlike the packed ARGB
            ' integers in Mapa.
            PTemaCorrente.ColorR = linhaProp(0)(ColProp(2))
            PTemaCorrente.ColorG = linhaProp(0)(ColProp(3))
            PTemaCorrente.ColorB = linhaProp(0)(ColProp(4))
            PTemaCorrente.OutlineColorR = linhaProp(0)(ColProp(5))
            PTemaCorrente.OutlineColorG = linhaProp(0)(ColProp(6))
            PTemaCorrente.OutlineColorB = linhaProp(0)(ColProp(7))
            PTemaCorrente.Size = linhaProp(0)(ColProp(8))
            PTemaCorrente.Style = linhaProp(0)(ColProp(9))
            PTemaCorrente.SymbolType = linhaProp(0)(ColProp(10))
            PTemaCorrente.Outline = linhaProp(0)(ColProp(11))
            PTemaCorrente.Rotation = linhaProp(0)(ColProp(12))
            PTemaCorrente.FonteName = linhaProp(0)(ColProp(13))
            PTemaCorrente.Character = linhaProp(0)(ColProp(14))

        Catch ex As Exception
            conBDProp.Close()
            Dim strMessage As String = ex.Message
            MessageBox.Show(strMessage, msg(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.frmPrincipal.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

End Class
