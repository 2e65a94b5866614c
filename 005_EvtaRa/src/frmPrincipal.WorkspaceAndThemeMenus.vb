' Handles the workspace menus and the active map's theme menus on the main MDI form. The save
' handlers copy the form's geometry, toolbar layout and active child into mdlGlobal.Arquivo and
' then call gravarArquivo. The open handler may save first, calls zerar to close every map,
' connection and data sheet, builds a new Arquivo, and shows its maps with their state restored.
' The theme handlers act on frmMapa(Current.indice).ptema(Current.TemaAtivo). They set
' Arquivo.salvarsimnao and enable mnbSaveWorkspace so that the change counts as unsaved.
' Mapa_Corrente holds a map index below 100, or a data sheet's indiceTemaGeral plus 100.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO

Partial Public Class frmPrincipal
	Inherits System.Windows.Forms.Form
	
'**********************************************SALVAR WORKSPACE FORMA NOVA***********************************
	
	
#Region "closed"

	''' <summary>
	''' On close, this disposes the images of every open map, empties System\Temp (creating it if it
	''' is missing), and deletes the temporary tpt template. The End statement then stops the whole
	''' process, so nothing queued after this event runs.
	''' </summary>
	Private Sub frmPrincipal_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
		Dim i As Integer
		Dim counter As Integer
		Dim diretorio As DirectoryInfo
		Dim arquivoMolde As FileInfo
		'*************************************************************
		
		counter = contamapa
		
		' Goes through maps 0 to contamapa - 1 and each of their layers. Only Figura is tested, so
		' FiguraEscala must be set whenever Figura is, or its Dispose call fails.
		For i = 0 To contamapa - 1
			For j As Integer = 0 To mdlGlobal.frmMapa(i).Map1.Layers.Count - 1
				If Not mdlGlobal.frmMapa(i).ptema(j).Figura Is Nothing Then
					mdlGlobal.frmMapa(i).ptema(j).Figura.Dispose()
					mdlGlobal.frmMapa(i).ptema(j).FiguraEscala.Dispose()
				End If
			Next j
		Next i
		
		''''''''''''''''''''''''''''esvaziar Directory Temp'''''''''''''''''''''''''''''''''''
		
		diretorio = New DirectoryInfo(ProgramPath & "System\Temp")
		' Only files directly inside Temp are deleted, not subfolders. When the folder is absent
		' it is created, so it exists after every close.
		If diretorio.Exists Then
			Dim listaarquivos() As FileInfo = diretorio.GetFiles()
			counter = listaarquivos.Length
			For i = 0 To counter - 1
				listaarquivos(i).Delete()
			Next 
		Else
			diretorio.Create()
		End If
		
		''''''''''''''''''''''''''''apagar molde do arquivo tpt temporário''''''''''''''''''''''
		
		arquivoMolde = New FileInfo(ProgramPath & "System\molde_arq_temp.tpt")
		If arquivoMolde.Exists Then
			' Resetting the attributes to normal clears a read-only flag first, because
			' FileInfo.Delete refuses read-only files.
			SetAttr(ProgramPath & "System\molde_arq_temp.tpt", vbNormal)
			arquivoMolde.Delete()
		End If
		' The End that follows ends the application at once, without a normal message-loop
		' shutdown.
		arquivoMolde = Nothing
		
		End
	End Sub
	
#End Region
	
#Region "processar banco de dados GEOWORKSPACE"

    ''' <summary>
    ''' Saves the workspace. When Arquivo.status is 0 (never saved) it asks for a .gmp name and
    ''' records it. Otherwise it reuses the stored path and name without a dialog. Both branches
    ''' capture the same window state before gravarArquivo. The first branch sets cancelou, which
    ''' mnbOpenWorkspace reads after calling this.
    ''' </summary>
    Public Sub mnbSaveWorkspace_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSaveWorkspace.Activate

        'Declaração de variáveis locais
        Dim diretorio As String
        Dim nomeArq As String
        'Declaração de variáveis locais

        If versao = 2 Then MsgBox(msg(10))
        '####################################################################################################################
        If mdlGlobal.Arquivo.status = 0 Then 'Mapa não salvo anteriormente
            ' msg(11) is offered as the default file name for a first save.
            dlgSaveGeoWorkspace.FileName = msg(11)
            If dlgSaveGeoWorkspace.ShowDialog = DialogResult.OK Then
                Dim extension As Object
                cancelou = False
                ' Forward slashes become backslashes so the LastIndexOf("\") calls below find the
                ' directory separator.
                nomeArq = dlgSaveGeoWorkspace.FileName.Trim().Replace("/", "\")
                ' The extension is taken from the last dot to the end. For example,
                ' "C:\w\area.gmp" gives ".gmp".
                extension = nomeArq.Substring(nomeArq.LastIndexOf("."), nomeArq.Length - nomeArq.LastIndexOf("."))
                If extension <> ".gmp" Then
                    MsgBox(msg(12), vbCritical, msg(0))
                    Exit Sub
                End If
                diretorio = nomeArq.Substring(0, nomeArq.LastIndexOf("\"))
                ' The base name skips the last backslash and drops the four-character extension.
                ' For "C:\w\area.gmp" (length 13, last "\" at 4): start 5, count 13-4-5=4, giving
                ' "area", while diretorio becomes "C:\w".
                nomeArq = nomeArq.Substring(nomeArq.LastIndexOf("\") + 1, nomeArq.Length - nomeArq.LastIndexOf("\") - 5)

                Me.Cursor = Cursors.WaitCursor

                mdlGlobal.Arquivo.nomeArquivo = nomeArq
                mdlGlobal.Arquivo.path = diretorio

                'guardar o zoom do mapa corrente
                If ActiveMdiChild.Name = "frmMapa" Then
                    Current = CType(ActiveMdiChild, frmMapa)
                    mdlGlobal.Arquivo.zoom = Current.Map1.Extent
                    mdlGlobal.Arquivo.Mapa_Corrente = Current.indice
                Else
                    CurrentDados = CType(ActiveMdiChild, frmDados)
                    mdlGlobal.Arquivo.Mapa_Corrente = CurrentDados.indiceTemaGeral + 100
                End If

                ' atualizaraparencia reads these size, position and state fields back when a
                ' workspace is opened.
                mdlGlobal.Arquivo.Estado = WindowState
                mdlGlobal.Arquivo.Largura = Width
                mdlGlobal.Arquivo.Altura = Height
                mdlGlobal.Arquivo.X = Left
                mdlGlobal.Arquivo.Y = Top
                mdlGlobal.Arquivo.layoutToolbar = SandBarManager1.GetLayout(True) 'gravar a posicao da toobar menuScrll

                ' Once written, status becomes 1, so later saves take the no-dialog branch and
                ' reuse this path and name.
                mdlGlobal.Arquivo.gravarArquivo(diretorio, True, nomeArq)
                mdlGlobal.Arquivo.status = 1
                mdlGlobal.Arquivo.salvarsimnao = False

                ' Save stays disabled until a handler marks the workspace changed and enables it
                ' again.
                mnbSaveWorkspace.Enabled = False

                Text = "EvtaRa - " & nomeArq
                Me.Cursor = Cursors.Default
            Else
                ' A cancelled dialog sets cancelou so that the open handler aborts instead of
                ' discarding changes.
                cancelou = True
            End If
            '####################################################################################################################
        Else 'Mapa já salvo anteriormente
            ' This branch leaves status, the title bar and cancelou untouched and rewrites to the
            ' stored location.
            Dim arquivo1 As String
            Dim diretorio1 As String

            diretorio1 = mdlGlobal.Arquivo.path
            arquivo1 = mdlGlobal.Arquivo.nomeArquivo

            Me.Cursor = Cursors.WaitCursor

            'guardar o zoom do mapa corrente
            If ActiveMdiChild.Name = "frmMapa" Then
                Current = CType(ActiveMdiChild, frmMapa)
                mdlGlobal.Arquivo.zoom = Current.Map1.Extent
                mdlGlobal.Arquivo.Mapa_Corrente = Current.indice
            Else
                CurrentDados = CType(ActiveMdiChild, frmDados)
                mdlGlobal.Arquivo.Mapa_Corrente = CurrentDados.indiceTemaGeral + 100
            End If

            mdlGlobal.Arquivo.Estado = WindowState
            mdlGlobal.Arquivo.Largura = Width
            mdlGlobal.Arquivo.Altura = Height
            mdlGlobal.Arquivo.X = Left
            mdlGlobal.Arquivo.Y = Top
            mdlGlobal.Arquivo.layoutToolbar = SandBarManager1.GetLayout(True) 'gravar a posicao da toobar menuScroll

            mdlGlobal.Arquivo.gravarArquivo(diretorio1, True, arquivo1)
            mdlGlobal.Arquivo.salvarsimnao = False


            mnbSaveWorkspace.Enabled = False

            Me.Cursor = Cursors.Default
        End If
        '####################################################################################################################
    End Sub
	
#End Region
	
#Region "carregar novo documento"

    ''' <summary>
    ''' Opens a .gmp workspace. If there are unsaved changes it first asks whether to save. It then
    ''' tears everything down with zerar and loads through the Arquivo constructor. On success it
    ''' shows each map and reactivates the stored current window. On failure it starts over with one
    ''' blank map.
    ''' </summary>
    Private Sub mnbOpenWorkspace_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbOpenWorkspace.Activate
        'Definição de estrutura local
        Dim i As Integer
        Dim qtdail As Integer
        Dim tamanho() As Integer
        'Definição de estrutura local

        Dim nomeArq As String
        Dim extension As Object
        Dim diretorio As String

        'abrir o mapa e inicializar objetos

        If versao = 2 Then MsgBox(msg(13))

        If dlgOpenGeoWorkspace.ShowDialog = DialogResult.OK Then

            ' Same path parsing as the save handlers: a non-.gmp choice is rejected, then the path
            ' is split into folder and base name.
            nomeArq = dlgOpenGeoWorkspace.FileName.Trim().Replace("/", "\")
            extension = nomeArq.Substring(nomeArq.LastIndexOf("."), nomeArq.Length - nomeArq.LastIndexOf("."))

            If extension <> ".gmp" Then
                MsgBox(msg(14), vbCritical, msg(0))
                Exit Sub
            End If
            diretorio = nomeArq.Substring(0, nomeArq.LastIndexOf("\"))
            nomeArq = nomeArq.Substring(nomeArq.LastIndexOf("\") + 1, nomeArq.Length - nomeArq.LastIndexOf("\") - 5)

            ' Yes runs the normal save and aborts if that save's dialog was cancelled. No falls
            ' through and discards the changes. Cancel aborts.
            If mdlGlobal.Arquivo.salvarsimnao Then 'perguntar sobre salvar mapa corrente
                Select Case MsgBox(msg(15), vbYesNoCancel)
                    Case MsgBoxResult.Cancel
                        Exit Sub
                    Case MsgBoxResult.Yes
                        mnbSaveWorkspace_Activate(Nothing, Nothing)
                        If cancelou Then Exit Sub
                End Select
            End If
            ' nomeatual later becomes the default name offered by Save As.
            nomeatual = nomeArq

            Me.Cursor = Cursors.WaitCursor

            ' Existing maps and sheets must be closed before the new Arquivo fills the global map
            ' array and counters.
            zerar()
            Me.Refresh()
            ' The constructor loads the file. Its ok flag selects between restoring the loaded
            ' maps and the blank-map fallback below.
            mdlGlobal.Arquivo = New Arquivo(Me, diretorio, nomeArq)
            If mdlGlobal.Arquivo.ok Then
                ' Main-window geometry and toolbar layout are applied before any map is shown.
                atualizaraparencia()
                Me.SuspendLayout()
                ' Each map's WindowState is kept in tamanho as loaded. After all maps are shown,
                ' only the current map gets its stored state reapplied.
                ReDim tamanho(contamapa - 1)
                For i = 0 To contamapa - 1
                    tamanho(i) = mdlGlobal.frmMapa(i).WindowState
                    ' The saved size and positions are set again after Show: it rescales the window for this platform's font metrics, and Load moves the scale bar.
                    Dim lido As Size = mdlGlobal.frmMapa(i).Size, posLegenda As Point = mdlGlobal.frmMapa(i).Legenda1.Location, posEscala As Point = mdlGlobal.frmMapa(i).PanelEscala.Location
                    mdlGlobal.frmMapa(i).Show()
                    mdlGlobal.frmMapa(i).Size = lido
                    mdlGlobal.frmMapa(i).Legenda1.Location = posLegenda
                    mdlGlobal.frmMapa(i).LabelLegenda.Location = posLegenda
                    mdlGlobal.frmMapa(i).PanelEscala.Location = posEscala
                    ' The legend's iniciar2 runs only after the legend, label and scale positions
                    ' have been restored.
                    mdlGlobal.frmMapa(i).Legenda1.iniciar2()
                Next i
                Me.ResumeLayout()
                Me.Refresh()
                ' A value below 100 is a map index. For 2, map 2 gets its stored window state and
                ' is activated.
                If mdlGlobal.Arquivo.Mapa_Corrente < 100 Then
                    mdlGlobal.frmMapa(mdlGlobal.Arquivo.Mapa_Corrente).WindowState = tamanho(mdlGlobal.Arquivo.Mapa_Corrente)
                    mdlGlobal.frmMapa(mdlGlobal.Arquivo.Mapa_Corrente).Activate()
                    mdlGlobal.frmMapa(mdlGlobal.Arquivo.Mapa_Corrente).ativacao()
                Else
                    ' Otherwise the data sheet whose indiceTemaGeral equals Mapa_Corrente - 100 is
                    ' activated. For 103 that is sheet 3. If no sheet matches, none is activated.
                    For i = 0 To pDados.Count - 1
                        CurrentDados = pDados.Item(i)
                        If CurrentDados.indiceTemaGeral = mdlGlobal.Arquivo.Mapa_Corrente - 100 Then
                            CurrentDados.Activate()
                            CurrentDados.refreshStatus()
                        End If
                    Next
                End If

                Text = "EvtaRa - " & nomeArq

                ' Any entries in lista are shown in a modal frmLista after loading.
                If Not lista Is Nothing Then
                    If lista.Count > 0 Then
                        Dim listasx As New frmLista
                        For qtdail = 0 To lista.Count - 1
                            listasx.ListBox1.Items.Add(lista(qtdail))
                        Next
                        listasx.ShowDialog()
                    End If
                End If

                ' Loading counts as a clean state, so no save prompt follows until something
                ' changes.
                mdlGlobal.Arquivo.salvarsimnao = False
                Me.Cursor = Cursors.Default
            Else

                ' Fallback after a failed load: a fresh empty Arquivo plus one new map window
                ' zoomed to its full extent, titled msg(7).
                primeiro = True
                mdlGlobal.Arquivo = New Arquivo
                Me.ResumeLayout()
                IniciarMapa()
                mdlGlobal.frmMapa(contamapa - 1).Map1.Extent = mdlGlobal.frmMapa(contamapa - 1).Map1.FullExtent
                mdlGlobal.frmMapa(contamapa - 1).Show()

                Me.Text = msg(7)
                mdlGlobal.Arquivo.salvarsimnao = False
                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub
	
	''' <summary>
	''' Closes every map from last to first, disposing its images and clearing its slot. It replaces
	''' each connection slot with a new Conection and closes every data sheet. It then resets the
	''' counters, path and primeiro. After this, contamapa is 0 and pDados is empty.
	''' </summary>
	Public Sub zerar()
		Dim jhy As Integer
		Dim i As Integer
		
		i = contamapa
		' Each slot is set to Nothing after Close, so no frmMapa entry below the old contamapa is
		' left pointing at a closed form.
		For i = contamapa - 1 To 0 Step - 1
			For jhy = 0 To mdlGlobal.frmMapa(i).Map1.Layers.Count - 1
				If Not mdlGlobal.frmMapa(i).ptema(jhy).Figura Is Nothing Then
					mdlGlobal.frmMapa(i).ptema(jhy).Figura.Dispose()
					mdlGlobal.frmMapa(i).ptema(jhy).FiguraEscala.Dispose()
				End If
			Next 
			mdlGlobal.frmMapa(i).Close()
			mdlGlobal.frmMapa(i) = Nothing
		Next i
		contamapa = 0
		
		'deletar objetos de conexao criados
		For i = contaconexao - 1 To 0 Step - 1
			' Connection slots are refilled with fresh objects rather than removed, and
			' contaconexao is reset to 0 afterwards.
			pconexao(i) = New Conection
		Next i
		
		' Each sheet is closed inside the loop, and the whole list is cleared after it.
		For i = 0 To pDados.Count - 1 'Deletar planilhas
			Dim dados As frmDados = pDados.Item(i)
			dados.Close()
			dados = Nothing
		Next 
		pDados.Clear()
		
		contadados = 0
		indiceTemaGeral = 0
		contadados = 0
		contafiguras = 0
		contaconexao = 0
		path = ""
		primeiro = True
		
	End Sub
	
	''' <summary>
	''' Applies the stored size, position, window state and toolbar layout, which the save handlers
	''' wrote from the same properties. WindowState is set after the bounds.
	''' </summary>
	Private Sub atualizaraparencia()
		'atualizar o privilia de acordo com o arquivo aberto
		
		Height = mdlGlobal.Arquivo.Altura
		Width = mdlGlobal.Arquivo.Largura
		Left = mdlGlobal.Arquivo.X
		Top = mdlGlobal.Arquivo.Y
		WindowState = mdlGlobal.Arquivo.Estado
		SandBarManager1.SetLayout(mdlGlobal.Arquivo.layoutToolbar) 'reposicionar o menuScroll
	End Sub
	
#End Region
	
#Region "salvar como"

    ''' <summary>
    ''' Save As always shows the dialog, starting from nomeatual in the current workspace folder. It
    ''' stores the new path and name so that later plain saves go there, and sets status to 1. It
    ''' does not change cancelou or the Save button.
    ''' </summary>
    Private Sub mnbSaveWorkspaceAs_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSaveWorkspaceAs.Activate
        'Definição de variáveis locais
        Dim diretorio As String
        Dim nomeArq As String
        'Definição de variáveis locais

        dlgSaveGeoWorkspace.FileName = nomeatual
        dlgSaveGeoWorkspace.InitialDirectory = mdlGlobal.Arquivo.path

        If versao = 2 Then MsgBox(msg(16))

        If dlgSaveGeoWorkspace.ShowDialog = DialogResult.OK Then
            Dim extension As Object
            nomeArq = dlgSaveGeoWorkspace.FileName.Trim().Replace("/", "\")
            extension = nomeArq.Substring(nomeArq.LastIndexOf("."), nomeArq.Length - nomeArq.LastIndexOf("."))

            If extension <> ".gmp" Then
                MsgBox(msg(17), vbCritical, msg(0))
                Exit Sub
            End If
            diretorio = nomeArq.Substring(0, nomeArq.LastIndexOf("\"))
            nomeArq = nomeArq.Substring(nomeArq.LastIndexOf("\") + 1, nomeArq.Length - nomeArq.LastIndexOf("\") - 5)

            Me.Cursor = Cursors.WaitCursor

            mdlGlobal.Arquivo.nomeArquivo = nomeArq
            mdlGlobal.Arquivo.path = diretorio


            'guardar o zoom do mapa corrente
            If ActiveMdiChild.Name = "frmMapa" Then
                Current = CType(ActiveMdiChild, frmMapa)
                mdlGlobal.Arquivo.zoom = Current.Map1.Extent
                mdlGlobal.Arquivo.Mapa_Corrente = Current.indice
            Else
                CurrentDados = CType(ActiveMdiChild, frmDados)
                mdlGlobal.Arquivo.Mapa_Corrente = CurrentDados.indiceTemaGeral + 100
            End If

            mdlGlobal.Arquivo.Estado = WindowState
            mdlGlobal.Arquivo.Largura = Width
            mdlGlobal.Arquivo.Altura = Height
            mdlGlobal.Arquivo.X = Left
            mdlGlobal.Arquivo.Y = Top
            mdlGlobal.Arquivo.layoutToolbar = SandBarManager1.GetLayout(True) 'gravar a posicao da toobar menuScrll

            mdlGlobal.Arquivo.gravarArquivo(diretorio, True, nomeArq)
            Text = "EvtaRa - " & nomeArq
            mdlGlobal.Arquivo.salvarsimnao = False
            mdlGlobal.Arquivo.status = 1
            Me.Cursor = Cursors.Default
        End If

    End Sub
	
#End Region
	
#Region "Nova Janela"

    ''' <summary>
    ''' At most ten map windows are allowed: with 9 open a tenth is created, and with 10 msg(18) is
    ''' shown. IniciarMapa must append a map and raise contamapa, because the new window is then
    ''' read at contamapa - 1.
    ''' </summary>
    Private Sub mnbNewMapWindow_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewMapWindow.Activate

        If contamapa < 10 Then
            IniciarMapa()
            mdlGlobal.frmMapa(contamapa - 1).Map1.Extent = mdlGlobal.frmMapa(contamapa - 1).Map1.FullExtent
            mdlGlobal.frmMapa(contamapa - 1).Show()
            mdlGlobal.Arquivo.salvarsimnao = True
            mnbSaveWorkspace.Enabled = True
        Else
            MsgBox(msg(18), vbExclamation, "EvtaRa")
        End If

    End Sub
	
#End Region
	
#Region "Criar Consulta"

    ''' <summary>
    ''' Casts the active child to frmMapa, so a map window must be active. The query is delegated to
    ''' that map, and ativacao runs afterwards.
    ''' </summary>
    Private Sub mnbAddQuery_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAddQuery.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Current.mnAddQuery_Activate(sender, e)
        Current.ativacao()
    End Sub
#End Region
	
#Region "Criar Tema"

    ''' <summary>
    ''' Delegates theme creation to the active map's legend, which again requires a map window to be
    ''' active.
    ''' </summary>
    Private Sub mnbAddThematic_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAddThematic.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Current.Legenda1.mnAddThematic_Click(sender, e)
    End Sub
#End Region
	
#Region "Sem Mapas"
	
    ''' <summary>
    ''' Disables every map-dependent button after desabilitar. It also clears the changed flag, so
    ''' no save prompt appears when no maps are left.
    ''' </summary>
    Sub semMapas()
        desabilitar()
        mnbAddImage.Enabled = False  'add image
        mnbAddLayer.Enabled = False 'addlayer
        mnbAddLabel.Enabled = False 'add label
        mnbAddThematic.Enabled = False 'new thematic
        mnbAddQuery.Enabled = False 'add query
        mnbLegend.Enabled = False 'legend
        mnbScale.Enabled = False 'scale
        mnbCascade.Enabled = False 'cascade
        mnbTileHorizon.Enabled = False 'tile horizon
        mnbTileVertical.Enabled = False 'tile Vertical
        mnbWindowname.Enabled = False 'indice mapas
        mnbClose.Enabled = False 'close map
        mnbProperties.Enabled = False 'properties
        mdlGlobal.Arquivo.salvarsimnao = False
    End Sub
	
#End Region
	
#Region "Refresh"

    ''' <summary>
    ''' Redraws only the active map, which must be a frmMapa.
    ''' </summary>
    Private Sub mnbMapRefresh_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMapRefresh.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Current.Map1.CtlRefresh()
    End Sub
#End Region
	
#Region "Propriedades do Mapa"

    ''' <summary>
    ''' Dispatches by active child type: a map opens its map properties, and any other child is
    ''' treated as a frmDados.
    ''' </summary>
    Private Sub mnbProperties_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbProperties.Activate
        If ActiveMdiChild.Name = "frmMapa" Then
            Current = CType(ActiveMdiChild, frmMapa)
            Current.mnMapProp_Click(sender, e)
        Else
            CurrentDados = CType(ActiveMdiChild, frmDados)
            CurrentDados.properties()
        End If
    End Sub
	
#End Region

    ''' <summary>
    ''' Opens the properties dialog that fits the active theme. An IMAGEM theme gets frmImageProp,
    ''' TEXTO gets frmEditLabel, TEMATICO gets frmStiloTematico with its renderer, and any other
    ''' kind gets frmStilo with its symbol. The map is redrawn only when the label or image dialog
    ''' reports ok.
    ''' </summary>
    Private Sub mnbPropertiesLeg_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPropertiesLeg.Activate
        Dim indice As Integer
        Dim indice1 As Integer

        Current = CType(ActiveMdiChild, frmMapa)
        indice = Current.indice
        indice1 = Current.TemaAtivo

        ' Tipo is tested first. Tipoprivilia is then used to choose among the non-image kinds.
        If mdlGlobal.frmMapa(indice).ptema(indice1).Tipo <> "IMAGEM" Then
            If mdlGlobal.frmMapa(indice).ptema(indice1).Tipoprivilia <> "TEXTO" Then
                If mdlGlobal.frmMapa(indice).ptema(indice1).Tipoprivilia = "TEMATICO" Then
                    With New frmStiloTematico(indice, mdlGlobal.frmMapa(indice).ptema(indice1).TipoTematico, indice1, mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer)
                        .indice = indice
                        .LabelCaption.Text = mdlGlobal.frmMapa(indice).ptema(indice1).NomeLegenda
                        .ShowDialog()
                    End With
                Else
                    With New frmStilo(indice, "MAPA", mdlGlobal.frmMapa(indice).ptema(indice1).Tipoprivilia, indice1, mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Symbol)
                        .indice = indice
                        .LabelCaption.Text = mdlGlobal.frmMapa(indice).ptema(indice1).NomeLegenda
                        .indicedomomento = indice1
                        .ShowDialog()
                    End With
                End If
            Else
                Dim map_label As New frmEditLabel
                map_label.indice = indice
                map_label.indicedomomento = indice1

                map_label.ShowDialog()

                If map_label.ok Then
                    mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
                End If
            End If
        Else
            Dim imageprop As New frmImageProp
            imageprop.Label1.Text = mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.File
            If mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.Transparent Then
                imageprop.CheckBox2.Checked = True
                imageprop.Button4.Enabled = True
            Else
                imageprop.CheckBox2.Checked = False
                imageprop.Button4.Enabled = False
            End If
            If mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.UpdateWhileDrawing Then
                imageprop.CheckBox1.Checked = True
            Else
                imageprop.CheckBox1.Checked = False
            End If
            ' TransparentColor is an OLE color (0x00BBGGRR), so FromOle is used. For example, 255
            ' gives pure red.
            Dim lCol As Integer = System.Convert.ToInt32(mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.TransparentColor)
            imageprop.Button4.BackColor = ColorTranslator.FromOle(lCol)
            imageprop.indice = indice
            imageprop.indicedomomento = indice1
            ' With Option Strict Off, the numeric extent edges are converted to label text
            ' implicitly.
            imageprop.lbTop.Text = (mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.Extent.Top)
            imageprop.lbRight.Text = (mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.Extent.Right)
            imageprop.lbLeft.Text = (mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.Extent.Left)
            imageprop.lbBottom.Text = (mdlGlobal.frmMapa(indice).ptema(indice1).pImagem.Extent.Bottom)

            imageprop.ShowDialog()

            If imageprop.ok Then
                mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
            End If
        End If
    End Sub
	
#Region "Mudar escala de legenda visivel"

    ''' <summary>
    ''' Opens frmEscala for the active theme with its current scale limits. CLng rounds any
    ''' fractional limit to the nearest whole number, ties going to even.
    ''' </summary>
    Private Sub mnbScaleRange_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbScaleRange.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer

        indice = Current.indice

        indice1 = Current.TemaAtivo

        With New frmEscala
            .indice = indice
            .atualmin = CLng(mdlGlobal.frmMapa(indice).ptema(indice1).EscalaMin)
            .atualmax = CLng(mdlGlobal.frmMapa(indice).ptema(indice1).EscalaMax)
            .Text = msg(19)
            .indicedomomento = indice1
            .ShowDialog()
        End With
    End Sub
	
#End Region
	
#Region "Rotular, sem Rotular"

    ''' <summary>
    ''' Toggles labelling of the active theme. For NORMAL themes the renderer is swapped between
    ''' pLabel and an empty LabelPlacer. For other themes the renderer is a GroupRenderer: pLabel is
    ''' appended, or entry 1 is removed, so the label placer must sit at index 1.
    ''' </summary>
    Private Sub mnbLabel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbLabel.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer


        indice = Current.indice
        indice1 = Current.TemaAtivo
        If mdlGlobal.frmMapa(indice).ptema(indice1).blnLabel Then
            mdlGlobal.frmMapa(indice).ptema(indice1).blnLabel = False
            If mdlGlobal.frmMapa(indice).ptema(indice1).Tipoprivilia <> "NORMAL" Then
                Dim grupo As New MapObjectsLT2.GroupRenderer
                grupo = mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer
                ' Remove takes a 16-bit index, hence the Int16 conversion of 1.
                grupo.Remove(System.Convert.ToInt16(1))
                mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer = grupo
                grupo = Nothing
            Else
                mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer = New MapObjectsLT2.LabelPlacer
            End If
        Else
            mdlGlobal.frmMapa(indice).ptema(indice1).blnLabel = True
            If mdlGlobal.frmMapa(indice).ptema(indice1).Tipoprivilia <> "NORMAL" Then
                Dim grupo As New MapObjectsLT2.GroupRenderer
                grupo = mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer
                grupo.Add(mdlGlobal.frmMapa(indice).ptema(indice1).pLabel)
                mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer = grupo
                grupo = Nothing
            Else
                mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer = mdlGlobal.frmMapa(indice).ptema(indice1).pLabel
            End If
        End If

        ' After any toggle the menu state is refreshed, the map is redrawn, and the workspace is
        ' marked as changed.
        mdlGlobal.frmMapa(indice).habilitarActive()
        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub
	
#End Region
	
#Region "Zoom para o tema"

    ''' <summary>
    ''' Zooms the active map to the active theme's Rectangle. Redoview is called before the extent
    ''' changes, and the workspace is then marked as changed.
    ''' </summary>
    Private Sub mnbZoomActive_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbZoomActive.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer
        indice = Current.indice

        indice1 = Current.TemaAtivo

        mdlGlobal.frmMapa(indice).Redoview()

        mdlGlobal.frmMapa(indice).Map1.Extent = mdlGlobal.frmMapa(indice).ptema(indice1).Rectangle
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub
	
#End Region
	
#Region "Habilitar, desabilitar escala"

    ''' <summary>
    ''' Flips blnTemaE on the active theme, then rebuilds the legend with iniciar2 before the menus
    ''' and the map are refreshed.
    ''' </summary>
    Private Sub mnbByScale_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbByScale.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer

        indice = Current.indice
        indice1 = Current.TemaAtivo

        If mdlGlobal.frmMapa(indice).ptema(indice1).blnTemaE Then
            mdlGlobal.frmMapa(indice).ptema(indice1).blnTemaE = False
        Else
            mdlGlobal.frmMapa(indice).ptema(indice1).blnTemaE = True
        End If

        mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

        mdlGlobal.frmMapa(indice).habilitarActive()

        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub
	
#End Region
	
#Region "Desabilitar, Habilitar tema"

    ''' <summary>
    ''' Shows or hides the active theme. blnTema and the checkbox of legend row IndiceLegendaAtivo
    ''' are set together. The legend row index is separate from the theme index TemaAtivo.
    ''' </summary>
    Private Sub mnbDisplay_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDisplay.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer
        Dim indice2 As Integer

        indice = Current.indice
        indice1 = Current.TemaAtivo
        indice2 = Current.IndiceLegendaAtivo
        ' Setting Checked raises the ListView's ItemCheck and ItemChecked events, so vimdoiniciar
        ' is already True while they run. It is reset before the redraw.
        mdlGlobal.frmMapa(indice).Legenda1.vimdoiniciar = True

        If mdlGlobal.frmMapa(indice).ptema(indice1).blnTema Then
            mdlGlobal.frmMapa(indice).ptema(indice1).blnTema = False
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items(indice2).Checked = False
        Else
            mdlGlobal.frmMapa(indice).ptema(indice1).blnTema = True
            mdlGlobal.frmMapa(indice).Legenda1.ListView1.Items(indice2).Checked = True
        End If

        mdlGlobal.frmMapa(indice).habilitarActive()

        mdlGlobal.frmMapa(indice).Legenda1.vimdoiniciar = False
        mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
        mdlGlobal.Arquivo.salvarsimnao = True
        mnbSaveWorkspace.Enabled = True
    End Sub
	
#End Region
	
#Region "Visualizar"

    ''' <summary>
    ''' Shows frmRenders for the active theme, placed 78 units below the legend's bottom edge and 2
    ''' to the right of its left edge. For example, a legend at Top 10 with Height 200 gives Top
    ''' 288.
    ''' </summary>
    Private Sub mnbSee_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSee.Activate
        Current = CType(ActiveMdiChild, frmMapa)
        Dim indice As Integer
        Dim indice1 As Integer

        indice = Current.indice
        indice1 = Current.TemaAtivo

        With New frmRenders(indice, indice1, mdlGlobal.frmMapa(indice).ptema(indice1).TipoTematico, mdlGlobal.frmMapa(indice).ptema(indice1).pTema.Renderer)
            .Top = mdlGlobal.frmMapa(indice).Legenda1.Top + mdlGlobal.frmMapa(indice).Legenda1.Height + 78
            .Left = mdlGlobal.frmMapa(indice).Legenda1.Left + 2
            .ShowDialog()
        End With
    End Sub
	
#End Region

    ''' <summary>
    ''' Only changes btMoveTheme's image and tooltip to match the chosen move option. No theme is
    ''' moved here.
    ''' </summary>
    Private Sub mnbMoveTopB_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveTopB.Activate
        btMoveTheme.ImageIndex = mnbMoveTopB.ImageIndex
        btMoveTheme.ToolTipText = msg(20)
    End Sub

    ''' <summary>
    ''' Same as above for the move-up option: the button takes this item's image and msg(21) as its
    ''' tooltip.
    ''' </summary>
    Private Sub mnbMoveUpB_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMoveUpB.Activate
        btMoveTheme.ImageIndex = mnbMoveUpB.ImageIndex
        btMoveTheme.ToolTipText = msg(21)
    End Sub
End Class
