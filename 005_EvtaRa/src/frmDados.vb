' Shows a dBASE table in a grid window and keeps the main window's menus and status bar in step
' with it. Each load or reload copies the .dbf named by file to a fixed temp file and queries it
' through Jet OLE DB as table dbftemp, filtered by query when tipoPrivilia is "QUERY". It then
' binds the result's DefaultView to dgDados and deletes the copy. colList and colVisible hold the
' column names and which columns are shown, and queryColunas keeps the last column list so
' refreshQuery can repeat it. Grid styling, renaming, incremental search and translated messages
' sit on top, and the constructor must set the English defaults before traduz overrides them.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports TD.SandBar
Imports System.Windows.Forms.DataGrid
Imports System.Data.OleDb
Imports System.Data


Public Class frmDados
    ''' <summary>
    ''' Path of the source table. Load and apliction replace its extension with .dbf, so it must
    ''' contain a dot. aplicacaoColunas and refreshQuery copy it as it stands and rely on that
    ''' rewrite having already run.
    ''' </summary>
    Public file As String
    ''' <summary>
    ''' Only the exact value "QUERY" adds query as a WHERE clause; any other value selects every
    ''' row.
    ''' </summary>
    Public tipoPrivilia As String
    Public nome As String
    ''' <summary>
    ''' Condition text appended verbatim after " where " in every select built by this form when
    ''' tipoPrivilia is "QUERY".
    ''' </summary>
    Public query As String
    'personalização das janelas de tabela
    Public queryColunas As String
    Private frmPrincipal As frmPrincipal
    Public busca As String
    Public stiloGrid As Integer
    Public dt As DataTable
    Public da As OleDbDataAdapter
    Public myDBConnection As OleDbConnection
    Public command As OleDbCommand

    ''' <summary>
    ''' Ten UI strings, indexed 0 to 9. iniciaMensagens sets them to English and traduz overwrites
    ''' them when a translation is available.
    ''' </summary>
    Public msg(9) As String
    ''' <summary>
    ''' Set True when Load's first query fails and False when it succeeds; later reloads never
    ''' change it.
    ''' </summary>
    Public zica As Boolean = False

    ''' <summary>
    ''' Position manager for the bound view. It is fetched again after every rebind, because each
    ''' rebuild binds the view of a new DataTable.
    ''' </summary>
    Public WithEvents com As System.Windows.Forms.CurrencyManager

    ''' <summary>
    ''' The main form is stored before anything else because the Activated handler and refreshStatus
    ''' write to it. iniciaMensagens must precede traduz so the English strings remain when no
    ''' translation loads.
    ''' </summary>
    Public Sub New(ByRef newFrmPrincipal As EvtaRa.frmPrincipal)
        MyBase.New()

        'O Windows Form Designer requer essa chamada.
        Me.frmPrincipal = newFrmPrincipal
        InitializeComponent()
        iniciaMensagens()
        traduz()
    End Sub

    ''' <summary>
    ''' Column names of the table as first loaded, in order. colVisible holds a flag at the same
    ''' index, and both arrays are built only when Load's query succeeds.
    ''' </summary>
    Public colList() As String
    ''' <summary>
    ''' Runs the first load: copy the file, query all columns, record the column names with every
    ''' column visible, bind, then remove the copy. On failure the grid stays bound to the empty
    ''' table and colList stays Nothing.
    ''' </summary>
    Private Sub frmDados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ativo = True
        stiloGrid = 0

        'específico do privilia
        Dim new1 As FileInfo
        Dim source As FileInfo

        Dim ic As String
        ' Fixed temp path shared by every reload, so only one copy exists at a time and each query
        ' can name the table dbftemp.
        ic = ProgramPath & "/System/Temp/dbfTemp.dbf"
        ' Keeps everything before the last dot and adds .dbf, so C:\maps\lotes.shp becomes
        ' C:\maps\lotes.dbf.
        file = file.Substring(0, file.LastIndexOf("."))
        file += ".dbf"


        'deleta ponto dbf
        new1 = New FileInfo(ic)
        ' Any earlier copy is made writable and removed first, because FileInfo.CopyTo without
        ' overwrite fails when the target exists.
        If new1.Exists Then
            SetAttr(ic, vbNormal)
            new1.Delete()
        End If
        source = New FileInfo(file)
        source.CopyTo(ic)
        source = Nothing
        ' The copy inherits the source's attributes; clearing them keeps the copy deletable at the
        ' end even when the source is read-only.
        SetAttr(ic, vbNormal)


        Dim str As String
        str = ProgramPath & "/System/Temp"
        ' Jet's dBASE IV driver treats the folder as the database and each .dbf in it as a table,
        ' which is why the select names dbftemp rather than a file.
        myDBConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & str & ";Extended Properties=dBASE IV;User ID=Admin;Password=")



        Dim testeConexao As Boolean
        Dim sqlCmd As String
        If tipoPrivilia = "QUERY" Then
            sqlCmd = "select * from dbftemp" & " where " & query

        Else
            sqlCmd = "select * from dbftemp"
        End If

        ' The adapter opens the connection for Fill and closes it again, so the connection is
        ' never opened explicitly here.
        Try
            da = New OleDbDataAdapter(sqlCmd, myDBConnection)
            dt = New DataTable("Tabela")
            da.Fill(dt)
            testeConexao = True
            zica = False
            queryColunas = "*"

        Catch ex As Exception
            MsgBox(msg(8), vbCritical)
            testeConexao = False
            zica = True
            ' The grid is bound to the empty table, as Mono's DataGrid needs a list when it loses focus.
            dgDados.DataSource = dt
        End Try


        ' The column bookkeeping reads dt's columns, so it runs only after a successful fill.
        If testeConexao = True Then

            ' Both arrays are sized from the column count, so a table with 5 columns gets indices
            ' 0 to 4.
            Dim colName(dt.Columns.Count - 1) As String
            Dim v(dt.Columns.Count - 1) As Boolean

            Dim i1 As Integer
            For i1 = 0 To dt.Columns.Count - 1

                colName(i1) = dt.Columns.Item(i1).ColumnName
                v(i1) = True
            Next
            colList = colName
            colVisible = v

            dt.DefaultView.AllowEdit = True
            dgDados.DataSource = dt.DefaultView
            dgDados.CaptionText = nome
            com = BindingContext(dgDados.DataSource, dgDados.DataMember)

        End If


        'específico do privilia
        new1.Delete()
        new1 = Nothing

    End Sub

    'FUNCIONAMENTO DA JANELA DE DADOS
    '<><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><>

    Private Sub mnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' When this data window gets focus, map-only commands in the main window are disabled and
    ''' their checks cleared. Window and workspace-save commands are enabled, the data-window
    ''' command is disabled, and the status bar is refilled from this grid.
    ''' </summary>
    Private Sub frmDados_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        frmPrincipal.semMapas()
        frmPrincipal.sbpMapa.Text = ""
        frmPrincipal.sbpMapa.ToolTipText = ""
        frmPrincipal.sbpTema.Text = ""
        frmPrincipal.sbpTema.ToolTipText = ""
        frmPrincipal.mnbExportGoogle.Enabled = False
        frmPrincipal.mnbSee.Enabled = False
        frmPrincipal.mnbDisplay.Enabled = False
        frmPrincipal.mnbByScale.Enabled = False
        frmPrincipal.mnbLabel.Enabled = False
        frmPrincipal.mnbScaleRange.Enabled = False
        frmPrincipal.mnbPropertiesLeg.Enabled = False
        frmPrincipal.mnbZoomActive.Enabled = False
        frmPrincipal.mnbMoveTheme.Enabled = False
        frmPrincipal.mnbRemoveLayer.Enabled = False
        frmPrincipal.mnbMoveTheme.Enabled = False
        frmPrincipal.btMoveTheme.Enabled = False
        frmPrincipal.mnbSee.Checked = False
        frmPrincipal.mnbDisplay.Checked = False
        frmPrincipal.mnbByScale.Checked = False
        frmPrincipal.mnbLabel.Checked = False
        frmPrincipal.mnbScaleRange.Checked = False
        frmPrincipal.mnbPropertiesLeg.Checked = False
        frmPrincipal.mnbZoomActive.Checked = False
        frmPrincipal.mnbMoveTheme.Checked = False
        frmPrincipal.mnbSetMaximum.Enabled = False
        frmPrincipal.mnbSetMinimum.Enabled = False
        frmPrincipal.mnbCascade.Enabled = True
        frmPrincipal.mnbTileHorizon.Enabled = True
        frmPrincipal.mnbTileVertical.Enabled = True
        frmPrincipal.mnbWindowname.Enabled = True
        frmPrincipal.mnbClose.Enabled = True
        frmPrincipal.mnbProperties.Enabled = True
        frmPrincipal.mnbDataWindow.Enabled = False

        frmPrincipal.mnbSaveWorkspace.Enabled = True
        frmPrincipal.mnbSaveWorkspaceAs.Enabled = True

        ' Set to True on every activation, alongside enabling the save commands above.
        mdlGlobal.Arquivo.salvarsimnao = True
        refreshStatus()

    End Sub

    ''' <summary>
    ''' Prompts with the current caption as the default. An empty answer, which is also what Cancel
    ''' returns, changes nothing, and names longer than 100 characters are rejected with msg(5).
    ''' </summary>
    Public Sub rename()


        Dim s As String
        s = InputBox(msg(3), msg(4), Text)

        If s <> "" Then
            If s.Length > 100 Then

                MsgBox(msg(5), vbExclamation, msg(0))
            Else
                Text = s
                ' nome follows the caption, the same value Load gave the grid as its caption text.
                Me.nome = Me.Text
            End If
        End If
    End Sub

    Private Sub mnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRename.Activate
        rename()
    End Sub

    Private Sub mnProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnProperties.Activate
        properties()
    End Sub

    ''' <summary>
    ''' Opens the properties dialog filled from the grid's flags, the current style and one
    ''' checked-list entry per colList column, ticked from colVisible. apliction reads these
    ''' controls back, so it depends on this method having created frmPropDados.
    ''' </summary>
    Public Sub properties()
        Dim i As Integer = 0
        Me.frmPropDados = New frmPropDados
        frmPropDados.Owner = Me
        frmPropDados.cbReadOnly.Checked = dgDados.ReadOnly
        frmPropDados.cbColumnHeader.Checked = dgDados.ColumnHeadersVisible
        frmPropDados.cbRowHeader.Checked = dgDados.RowHeadersVisible

        For i = 0 To colList.Length - 1
            frmPropDados.ch.Items.Add(colList(i), colVisible(i))
        Next

        frmPropDados.stilo = stiloGrid
        frmPropDados.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applies the properties dialog: refresh the temp copy, copy the grid flags and style, then
    ''' requery with all columns or only the checked ones, and rebind on success. A failed query
    ''' shows msg(9) and keeps the previous binding, although colVisible has already been updated.
    ''' </summary>
    Public Sub apliction()
        'específico do privilia
        Dim new1 As FileInfo
        Dim source As FileInfo

        Dim ic As String
        ic = ProgramPath & "/System/Temp/dbfTemp.dbf"
        ' After Load, file already ends in .dbf, so this rewrite leaves it unchanged: lotes.dbf
        ' stays lotes.dbf.
        file = file.Substring(0, file.LastIndexOf("."))
        file += ".dbf"


        'deleta ponto dbf
        new1 = New FileInfo(ic)
        If new1.Exists Then
            SetAttr(ic, vbNormal)
            new1.Delete()
        End If
        source = New FileInfo(file)
        source.CopyTo(ic)
        source = Nothing
        SetAttr(ic, vbNormal)

        Dim i As Integer = 0
        dgDados.ReadOnly = frmPropDados.cbReadOnly.Checked
        dgDados.ColumnHeadersVisible = frmPropDados.cbColumnHeader.Checked
        dgDados.RowHeadersVisible = frmPropDados.cbRowHeader.Checked

        stiloGrid = frmPropDados.stilo

        ' Style 0 restores the grid's default colours, 1 to 3 are fixed palettes, and any other
        ' number leaves the colours as they were.
        Select Case stiloGrid

            Case 0
                dgDados.ResetAlternatingBackColor()
                dgDados.ResetBackColor()
                dgDados.ResetForeColor()
                dgDados.ResetGridLineColor()
                dgDados.ResetGridLineColor()
                dgDados.ResetHeaderBackColor()
                dgDados.ResetHeaderForeColor()
                dgDados.ResetLinkColor()
                dgDados.ResetSelectionBackColor()
                dgDados.ResetSelectionForeColor()
                dgDados.BackgroundColor = Color.DarkGray
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = False

            Case 1

                dgDados.AlternatingBackColor = Color.Lavender
                dgDados.BackColor = Color.WhiteSmoke
                dgDados.BackgroundColor = Color.LightGray
                dgDados.BorderStyle = BorderStyle.None
                dgDados.CaptionBackColor = Color.LightSteelBlue
                dgDados.CaptionForeColor = Color.MidnightBlue
                dgDados.ForeColor = Color.MidnightBlue
                dgDados.GridLineColor = Color.Gainsboro
                dgDados.GridLineStyle = DataGridLineStyle.None
                dgDados.HeaderBackColor = Color.MidnightBlue
                dgDados.HeaderForeColor = Color.WhiteSmoke
                dgDados.LinkColor = Color.Teal
                dgDados.ParentRowsBackColor = Color.Gainsboro
                dgDados.ParentRowsForeColor = Color.MidnightBlue
                dgDados.SelectionBackColor = Color.CadetBlue
                dgDados.SelectionForeColor = Color.WhiteSmoke
                dgDados.FlatMode = True


            Case 2


                dgDados.AlternatingBackColor = Color.WhiteSmoke
                dgDados.BackColor = Color.Gainsboro
                dgDados.BackgroundColor = Color.DarkGray
                dgDados.BorderStyle = BorderStyle.FixedSingle
                dgDados.CaptionBackColor = Color.DarkKhaki
                dgDados.CaptionForeColor = Color.Black
                dgDados.ForeColor = Color.Black
                dgDados.GridLineColor = Color.Silver
                dgDados.HeaderBackColor = Color.Black
                dgDados.HeaderForeColor = Color.White
                dgDados.LinkColor = Color.DarkSlateBlue
                dgDados.ParentRowsBackColor = Color.LightGray
                dgDados.ParentRowsForeColor = Color.Black
                dgDados.SelectionBackColor = Color.Firebrick
                dgDados.SelectionForeColor = Color.White
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = True


            Case 3

                dgDados.AlternatingBackColor = Color.GhostWhite
                dgDados.BackColor = Color.GhostWhite
                dgDados.BackgroundColor = Color.Lavender
                dgDados.BorderStyle = BorderStyle.None
                dgDados.CaptionBackColor = Color.RoyalBlue
                dgDados.CaptionForeColor = Color.White
                dgDados.ForeColor = Color.MidnightBlue
                dgDados.GridLineColor = Color.RoyalBlue
                dgDados.HeaderBackColor = Color.MidnightBlue
                dgDados.HeaderForeColor = Color.Lavender
                dgDados.LinkColor = Color.Teal
                dgDados.ParentRowsBackColor = Color.Lavender
                dgDados.ParentRowsForeColor = Color.MidnightBlue
                dgDados.SelectionBackColor = Color.Teal
                dgDados.SelectionForeColor = Color.PaleGreen
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = True

        End Select

        Dim testeConexao As Boolean
        ' Having every item checked counts as showing all columns, so the select uses * and
        ' queryColunas goes back to "*".
        If frmPropDados.ch.CheckedItems.Count = colList.Length Then
            For i = 0 To colVisible.Length - 1
                colVisible(i) = True
            Next

            Dim sqlCmd As String
            If tipoPrivilia = "QUERY" Then
                sqlCmd = "select * from dbftemp" & " where " & query

            Else
                sqlCmd = "select * from dbftemp"
            End If

            Try
                da = New OleDbDataAdapter(sqlCmd, myDBConnection)
                dt = New DataTable("Tabela")
                da.Fill(dt)
                testeConexao = True
                queryColunas = "*"

            Catch ex As Exception
                MsgBox(msg(9), vbCritical)

                testeConexao = False
            End Try

        Else

            For i = 0 To colVisible.Length - 1
                colVisible(i) = False
            Next
            Dim col As String
            ' Checked items come in list order, which matches colList order. Ticking NOME and AREA
            ' out of NOME, AREA, COD gives "NOME, AREA" and sets colVisible to True, True, False.
            For i = 0 To frmPropDados.ch.CheckedItems.Count - 1
                colVisible(frmPropDados.ch.CheckedIndices(i)) = True
                If i = 0 Then
                    col = frmPropDados.ch.CheckedItems(i)

                Else
                    col = col + ", " & frmPropDados.ch.CheckedItems(i)
                End If
            Next

            ' With nothing checked, col stays empty, so the select has no column list, Fill fails
            ' and msg(9) is shown.
            Dim sqlCmd As String
            If tipoPrivilia = "QUERY" Then
                sqlCmd = "select " + col + " from dbftemp" & " where " & query

            Else
                sqlCmd = "select " + col + " from dbftemp"
            End If
            Try
                da = New OleDbDataAdapter(sqlCmd, myDBConnection)
                dt = New DataTable("Tabela")
                da.Fill(dt)
                testeConexao = True
                queryColunas = col

            Catch ex As Exception
                MsgBox(msg(9), vbCritical)

                testeConexao = False
            End Try
        End If

        If testeConexao = True Then
            ' Clearing DataSource first makes the grid let go of the old view before the new one
            ' is bound.
            dgDados.DataSource = Nothing
            dgDados.DataSource = dt.DefaultView
            dgDados.Refresh()
            com = BindingContext(dgDados.DataSource, dgDados.DataMember)
        End If

        'específico do privilia
        new1.Delete()
        new1 = Nothing

    End Sub

    ''' <summary>
    ''' Restyles the grid from explicit values without touching the data or the temp file. stiloGrid
    ''' is stored so that properties shows the same style the next time it opens.
    ''' </summary>
    Public Sub aplicacao(ByVal coluna As Boolean, ByVal linha As Boolean, ByVal stilo As Integer, ByVal read As Boolean)

        dgDados.ReadOnly = read
        dgDados.ColumnHeadersVisible = coluna
        dgDados.RowHeadersVisible = linha
        stiloGrid = stilo

        ' Uses the same style numbers as apliction: 0 resets to defaults, 1 to 3 set palettes, and
        ' other values leave the colours unchanged.
        Select Case stiloGrid

            Case 0
                dgDados.ResetAlternatingBackColor()
                dgDados.ResetBackColor()
                dgDados.ResetForeColor()
                dgDados.ResetGridLineColor()
                dgDados.ResetGridLineColor()
                dgDados.ResetHeaderBackColor()
                dgDados.ResetHeaderForeColor()
                dgDados.ResetLinkColor()
                dgDados.ResetSelectionBackColor()
                dgDados.ResetSelectionForeColor()
                dgDados.BackgroundColor = Color.DarkGray
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = False

            Case 1

                dgDados.AlternatingBackColor = Color.Lavender
                dgDados.BackColor = Color.WhiteSmoke
                dgDados.BackgroundColor = Color.LightGray
                dgDados.BorderStyle = BorderStyle.None
                dgDados.CaptionBackColor = Color.LightSteelBlue
                dgDados.CaptionForeColor = Color.MidnightBlue
                dgDados.ForeColor = Color.MidnightBlue
                dgDados.GridLineColor = Color.Gainsboro
                dgDados.GridLineStyle = DataGridLineStyle.None
                dgDados.HeaderBackColor = Color.MidnightBlue
                dgDados.HeaderForeColor = Color.WhiteSmoke
                dgDados.LinkColor = Color.Teal
                dgDados.ParentRowsBackColor = Color.Gainsboro
                dgDados.ParentRowsForeColor = Color.MidnightBlue
                dgDados.SelectionBackColor = Color.CadetBlue
                dgDados.SelectionForeColor = Color.WhiteSmoke
                dgDados.FlatMode = True


            Case 2


                dgDados.AlternatingBackColor = Color.WhiteSmoke
                dgDados.BackColor = Color.Gainsboro
                dgDados.BackgroundColor = Color.DarkGray
                dgDados.BorderStyle = BorderStyle.FixedSingle
                dgDados.CaptionBackColor = Color.DarkKhaki
                dgDados.CaptionForeColor = Color.Black
                dgDados.ForeColor = Color.Black
                dgDados.GridLineColor = Color.Silver
                dgDados.HeaderBackColor = Color.Black
                dgDados.HeaderForeColor = Color.White
                dgDados.LinkColor = Color.DarkSlateBlue
                dgDados.ParentRowsBackColor = Color.LightGray
                dgDados.ParentRowsForeColor = Color.Black
                dgDados.SelectionBackColor = Color.Firebrick
                dgDados.SelectionForeColor = Color.White
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = True


            Case 3

                dgDados.AlternatingBackColor = Color.GhostWhite
                dgDados.BackColor = Color.GhostWhite
                dgDados.BackgroundColor = Color.Lavender
                dgDados.BorderStyle = BorderStyle.None
                dgDados.CaptionBackColor = Color.RoyalBlue
                dgDados.CaptionForeColor = Color.White
                dgDados.ForeColor = Color.MidnightBlue
                dgDados.GridLineColor = Color.RoyalBlue
                dgDados.HeaderBackColor = Color.MidnightBlue
                dgDados.HeaderForeColor = Color.Lavender
                dgDados.LinkColor = Color.Teal
                dgDados.ParentRowsBackColor = Color.Lavender
                dgDados.ParentRowsForeColor = Color.MidnightBlue
                dgDados.SelectionBackColor = Color.Teal
                dgDados.SelectionForeColor = Color.PaleGreen
                dgDados.GridLineStyle = DataGridLineStyle.Solid
                dgDados.FlatMode = True

        End Select
        dgDados.Refresh()

    End Sub

    ''' <summary>
    ''' Requeries with a column subset given as one Boolean per column index, copying file as
    ''' already rewritten to .dbf.
    ''' </summary>
    Public Sub aplicacaoColunas(ByVal chItems As ArrayList)
        'específico do privilia
        Dim new1 As FileInfo
        Dim source As FileInfo

        Dim ic As String

        Dim i As Integer
        Dim col As String
        For i = 0 To colVisible.Length - 1

            ' Missing entries default to visible. For colList A, B, C and chItems False, True,
            ' colVisible becomes False, True, True and col becomes "B, C".
            If i < chItems.Count Then
                colVisible(i) = chItems(i)
            Else
                colVisible(i) = True
            End If


            '------
            If colVisible(i) Then

                If i = 0 Then
                    col = colList(i)


                Else

                    ' When column 0 is hidden, col is still empty here, so the first visible name
                    ' starts the list without a leading comma.
                    If col = "" Then
                        col = colList(i)
                    Else
                        col = col + ", " & colList(i)
                    End If
                End If
            End If
        Next

        ' The copy is refreshed after the column list is built and before the query, as in the
        ' other reload paths.
        ic = ProgramPath + "/System/Temp/dbfTemp.dbf"

        new1 = New FileInfo(ic)
        If new1.Exists Then
            SetAttr(ic, vbNormal)
            new1.Delete()
        End If
        source = New FileInfo(file)
        source.CopyTo(ic)
        source = Nothing
        SetAttr(ic, vbNormal)

        Dim testeConexao As Boolean
        Dim sqlCmd As String
        If tipoPrivilia = "QUERY" Then
            sqlCmd = "select " + col + " from dbftemp" & " where " & query

        Else
            sqlCmd = "select " + col + " from dbftemp"
        End If
        Try
            da = New OleDbDataAdapter(sqlCmd, myDBConnection)
            dt = New DataTable("Tabela")
            da.Fill(dt)
            testeConexao = True
            queryColunas = col

        Catch ex As Exception
            MsgBox(msg(9), vbCritical)

            testeConexao = False
        End Try
        If testeConexao = True Then
            dgDados.DataSource = Nothing
            dgDados.DataSource = dt.DefaultView
            dgDados.Refresh()
            com = BindingContext(dgDados.DataSource, dgDados.DataMember)

        End If
        '--------


        'específico do privilia
        new1.Delete()
        new1 = Nothing
    End Sub

    Public colVisible() As Boolean

    ''' <summary>
    ''' A right-click opens the context menu at the pointer, in grid coordinates.
    ''' </summary>
    Private Sub dgDados_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgDados.MouseUp
        If e.Button = MouseButtons.Right Then

            Dim p As Point

            p.X = e.X
            p.Y = e.Y
            cm.Show(dgDados, p)
        End If

    End Sub

    ''' <summary>
    ''' Finds the next row with a visible cell that starts with pTexto, selects that row and moves
    ''' the position to it. tipo 0 unselects all rows and restarts from row 0; any other tipo
    ''' continues from IxLocaliza. With upper False, both sides are upper-cased, so the match
    ''' ignores case.
    ''' </summary>
    Public Sub Localiza(ByRef grd As DataGrid, ByRef CurrencyManage As CurrencyManager, ByVal pTexto As String, ByVal tipo As Integer, ByVal upper As Boolean)
        Cursor = Cursors.WaitCursor
        Dim lIx, lIy, ilen As Integer
        Dim pStr, Sa As String

        If upper = False Then
            pStr = pTexto.ToUpper
        Else
            pStr = pTexto

        End If
        ilen = pStr.Length



        If tipo = 0 Then
            For lIx = 0 To CurrencyManage.Count - 1
                grd.UnSelect(lIx)
            Next
            CurrencyManage.Position = 0


            IxLocaliza = 0
        End If
        ' An empty search text returns here, after any tipo 0 reset.
        If ilen = 0 Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Rows from IxLocaliza onward are scanned in order, each across columns 0 to
        ' VisibleColumnCount - 1, and the first matching cell wins.
        For lIx = IxLocaliza To CurrencyManage.Count - 1

            For lIy = 0 To grd.VisibleColumnCount - 1

                Sa = Convert.ToString(grd.Item(lIx, lIy))
                If upper = False Then
                    ' Left takes the first ilen characters of the cell, so "RIO" matches "Rio
                    ' Branco", but a cell holding only "RI" is too short to match.
                    If Strings.Left(pStr, ilen) = Strings.Left(Sa, ilen).ToUpper Then
                        CurrencyManage.Position = lIx
                        grd.[Select](lIx)

                        ' The next call resumes one row below the match: a match at row 5 sets
                        ' IxLocaliza to 6.
                        IxLocaliza = lIx + 1
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    If Strings.Left(pStr, ilen) = Strings.Left(Sa, ilen) Then
                        CurrencyManage.Position = lIx
                        grd.[Select](lIx)

                        IxLocaliza = lIx + 1
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Next
        Next

        ' If IxLocaliza is still 0, nothing matched from the start (msg(6)); otherwise earlier
        ' matches existed and none remain (msg(7)). Resetting to 0 makes the next search start
        ' again from the top.
        If IxLocaliza = 0 Then
            MsgBox(msg(6) & " '" & pStr & "'")
        Else
            MsgBox(msg(7) & " '" & pStr & "'")
        End If

        IxLocaliza = 0
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Row where the next Localiza continues; 0 means start over.
    ''' </summary>
    Public IxLocaliza As Integer

    ''' <summary>
    ''' Keeps the status bar's record counter in step with the current cell, and makes this the
    ''' active window when the grid is used.
    ''' </summary>
    Private Sub dgDados_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDados.CurrentCellChanged
        Activate()
        refreshStatus()
    End Sub

    ''' <summary>
    ''' Each click creates and shows a new non-modal find window owned by this form.
    ''' </summary>
    Private Sub mnProcurar_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnProcurar.Activate

        frmFind = New frmFind
        frmFind.Owner = Me
        frmFind.Show()

    End Sub
    Private Sub mnClose_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnClose.Activate
        Me.Close()
    End Sub


    Public frmFind As frmFind
    Public frmPropDados As frmPropDados
    'INICIACAO DE MENSAGENS

    Public Sub traduz()
        ' Rows 0 to 4 of Traducao(34) give the menu texts and rows 5 to 14 give msg(0) to msg(9),
        ' all read from column .coluna(0). If .ok is False, the existing texts stay.
        Dim Mapas As New Traducao(34)
        With Mapas
            If .ok Then
                Me.mnCopy.Text = .Linhas(0).Item(.coluna(0))
                mnProcurar.Text = .Linhas(1).Item(.coluna(0))
                mnProperties.Text = .Linhas(2).Item(.coluna(0))
                mnRename.Text = .Linhas(3).Item(.coluna(0))
                mnClose.Text = .Linhas(4).Item(.coluna(0))

                msg(0) = .Linhas(5).Item(.coluna(0))
                msg(1) = .Linhas(6).Item(.coluna(0))
                msg(2) = .Linhas(7).Item(.coluna(0))
                msg(3) = .Linhas(8).Item(.coluna(0))

                msg(4) = .Linhas(9).Item(.coluna(0))

                msg(5) = .Linhas(10).Item(.coluna(0))


                msg(6) = .Linhas(11).Item(.coluna(0))
                msg(7) = .Linhas(12).Item(.coluna(0))
                msg(8) = .Linhas(13).Item(.coluna(0))
                msg(9) = .Linhas(14).Item(.coluna(0))

            End If
        End With

        Mapas = Nothing

    End Sub


    ''' <summary>
    ''' English fallbacks, which traduz replaces only when its table loads.
    ''' </summary>
    Public Sub iniciaMensagens()

        msg(0) = "Error"
        msg(1) = "Record"
        msg(2) = "Column"
        msg(3) = "Window Name"
        msg(4) = "EvtaRa"
        msg(5) = "The Window Name length is too large"
        msg(6) = "It was not possible to find"
        msg(7) = "It was found no more records containing"
        msg(8) = "The data grid could not be created."
        msg(9) = "The operation could not be executed. There is a problem in the table field name."
    End Sub

    ''' <summary>
    ''' temaRelacionado and pathRelacionado are only displayed by this form, in status panels 4 and
    ''' 2 through refreshStatus.
    ''' </summary>
    Public temaRelacionado As String
    Public pathRelacionado As String

    Public indiceMapa As Integer
    Public indiceTema As Integer

    '-------------------------------------
    Public ativo As Boolean
    Public indice As Integer
    Public indiceTemaGeral As Long


    ''' <summary>
    ''' ativo is True from Load until the window closes.
    ''' </summary>
    Private Sub frmDados_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ativo = False
    End Sub

    ''' <summary>
    ''' Writes the record position, dt's column count and the related theme and path to the main
    ''' status bar, and clears the map and theme panels. The record text is 1-based, so the current
    ''' cell in row index 0 of a 25-row table shows "Record 1/25".
    ''' </summary>
    Public Sub refreshStatus()
        'específico do privilia
        frmPrincipal.StatusBarPanel3.Text = msg(1) & " " & dgDados.CurrentCell.RowNumber + 1 & "/" & dt.Rows.Count
        frmPrincipal.StatusBarPanel3.ToolTipText = frmPrincipal.StatusBarPanel3.Text


        frmPrincipal.StatusBarPanel5.Text = msg(2) & " " & dt.Columns.Count
        frmPrincipal.StatusBarPanel5.ToolTipText = msg(2) & " " & dt.Columns.Count

        frmPrincipal.StatusBarPanel4.Text = temaRelacionado
        frmPrincipal.StatusBarPanel4.ToolTipText = temaRelacionado

        frmPrincipal.StatusBarPanel2.Text = pathRelacionado
        frmPrincipal.StatusBarPanel2.ToolTipText = pathRelacionado

        frmPrincipal.sbpMapa.Text = ""
        frmPrincipal.sbpMapa.ToolTipText = ""
        frmPrincipal.sbpTema.Text = ""
        frmPrincipal.sbpTema.ToolTipText = ""
    End Sub

    ''' <summary>
    ''' Reloads using the last successful column list and the current query, without rebuilding
    ''' colList or colVisible and without rewriting file's extension.
    ''' </summary>
    Public Sub refreshQuery()

        'específico do privilia
        Dim new1 As FileInfo
        Dim source As FileInfo

        Dim ic As String
        ic = ProgramPath & "/System/Temp/dbfTemp.dbf"


        'deleta ponto dbf
        new1 = New FileInfo(ic)
        If new1.Exists Then
            SetAttr(ic, vbNormal)
            new1.Delete()
        End If
        source = New FileInfo(file)
        source.CopyTo(ic)
        source = Nothing
        SetAttr(ic, vbNormal)


        Dim testeConexao As Boolean
        Dim sqlCmd As String
        If tipoPrivilia = "QUERY" Then
            sqlCmd = "select " + queryColunas + " from dbftemp" & " where " & query

        Else
            sqlCmd = "select " + queryColunas + " from dbftemp"
        End If
        Try
            da = New OleDbDataAdapter(sqlCmd, myDBConnection)
            dt = New DataTable("Tabela")
            da.Fill(dt)
            testeConexao = True

        Catch ex As Exception
            MsgBox(msg(9), vbCritical)

            testeConexao = False
        End Try


        If testeConexao = True Then
            dgDados.DataSource = Nothing
            dgDados.DataSource = dt.DefaultView
            dgDados.Refresh()
            com = BindingContext(dgDados.DataSource, dgDados.DataMember)
        End If

        'específico do privilia
        new1.Delete()
        new1 = Nothing
    End Sub
End Class
