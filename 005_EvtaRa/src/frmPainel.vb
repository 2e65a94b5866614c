''' <summary>
''' Shows a read-only snapshot of the program's shared state for inspection. On load it copies
''' values from mdlGlobal and from the current map form into the panel's text controls, and lists
''' what each of the first ten map slots holds. If the caller has set vimdostilo, it also lists the
''' active theme's properties in a list box. The other handlers hide a group box after repeated
''' double-clicks, open frmTeste as a modal dialog, and toggle one button's caption between Normal
''' and Master.
''' </summary>
Public Class frmPainel
Public contador As Integer      'conta vezes com duplo clique do label 53
Public vimdostilo As Boolean    'verifica se vim da execucao de temas por estilo
Private Sub frmPainel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Each value is read once, when the form loads, so the panel does not track later changes;
    ' reopen it to refresh. Non-string values are converted to text by the assignment.
    salvarsimnao.Text = mdlGlobal.Arquivo.salvarsimnao
    dblScale.Text = mdlGlobal.dblScale
    Try
        ' When mdlGlobal.Current is Nothing, reading its Text throws. The catch then shows the
        ' exception message in this box instead of stopping the load.
        Current.Text = mdlGlobal.Current.Text
    Catch ex As Exception
        Current.Text = ex.Message
    End Try
    contamapa.Text = mdlGlobal.contamapa
    contaconexao.Text = mdlGlobal.contaconexao
    primeiro.Text = mdlGlobal.primeiro
    path.Text = mdlGlobal.path
    pathconection.Text = mdlGlobal.pathconection
    ProgramPath.Text = mdlGlobal.ProgramPath
    FraseSQL.Text = mdlGlobal.FraseSQL
    NomeQuery.Text = mdlGlobal.NomeQuery
    CampoTematico.Text = mdlGlobal.CampoTematico
    TipoTematico.Text = mdlGlobal.TipoTematico
    Ranges.Text = mdlGlobal.Ranges
    contafiguras.Text = mdlGlobal.contafiguras
    tamanhoi.Text = mdlGlobal.tamanhoi
    tamanhof.Text = mdlGlobal.tamanhof
    TipoRange.Text = mdlGlobal.TipoRange
    ' The array has indices 0 to 9, which is ten entries, and the loop reads frmMapa(0) through
    ' frmMapa(9), so frmMapa needs at least ten slots.
    Dim a(9) As String
    Dim i As Integer
    For i = 0 To 9
        If mdlGlobal.frmMapa(i) Is Nothing Then
            a(i) = "Nothing"
        Else
            ' A filled slot is shown as its indice and caption joined by a space. For example,
            ' indice 2 with caption Mapa gives "2 Mapa"; an empty slot shows the word Nothing.
            a(i) = mdlGlobal.frmMapa(i).indice & " " & mdlGlobal.frmMapa(i).Text
        End If
    Next
    frm0.Text = a(0)
    frm1.Text = a(1)
    frm2.Text = a(2)
    frm3.Text = a(3)
    frm4.Text = a(4)
    frm5.Text = a(5)
    frm6.Text = a(6)
    frm7.Text = a(7)
    frm8.Text = a(8)
    frm9.Text = a(9)

    'current mapa
    If mdlGlobal.Current IsNot Nothing Then
        contashape.Text = mdlGlobal.Current.contashape
        controlee.Text = mdlGlobal.Current.controlee
        controler.Text = mdlGlobal.Current.controler
        controlel.Text = mdlGlobal.Current.controlel
        controlet.Text = mdlGlobal.Current.controlet
        controlep.Text = mdlGlobal.Current.controlep
        strMapaAcao.Text = mdlGlobal.Current.strMapaAcao
        contazoomredo.Text = mdlGlobal.Current.contazoomredo
        MenuLegenda.Text = mdlGlobal.Current.MenuLegenda
        TemaAtivo.Text = mdlGlobal.Current.TemaAtivo
        IndiceLegendaAtivo.Text = mdlGlobal.Current.IndiceLegendaAtivo
        Conexao.Text = mdlGlobal.Current.Conexao
        NameConexao.Text = mdlGlobal.Current.NameConexao
        letras.Text = mdlGlobal.Current.letras
        featureid.Text = mdlGlobal.Current.featureid
        testeindice.Text = mdlGlobal.Current.testeindice
        naopiscar.Text = mdlGlobal.Current.naopiscar
        time.Text = mdlGlobal.Current.time
        time2.Text = mdlGlobal.Current.time2
        cur.Text = mdlGlobal.Current.cur
        fechar.Text = mdlGlobal.Current.fechar
        ativo.Text = mdlGlobal.Current.ativo
    End If

    ' Load reads vimdostilo only once, so the caller must set it on the instance before the form
    ' is shown.
    If vimdostilo = True Then
        Try
            ' Every line looks up ptema(TemaAtivo) again. If TemaAtivo is outside the range of
            ' ptema, or a member such as Figura is Nothing, the catch below shows the error and
            ' stops, and any items already added stay in the list.
            ListBox1.Items.Add("Ativo: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Ativo)
            ListBox1.Items.Add("blnLabel: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).blnLabel)
            ListBox1.Items.Add("blnTema: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).blnTema)
            ListBox1.Items.Add("blnTemaE: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).blnTemaE)
            ListBox1.Items.Add("blnTemaV: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).blnTemaV)
            ListBox1.Items.Add("CampoTematico: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).CampoTematico)
            ListBox1.Items.Add("EscalaMax: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).EscalaMax)
            ListBox1.Items.Add("EscalaMin: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).EscalaMin)
            ListBox1.Items.Add("Figura.Flags.ToString: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Figura.Flags.ToString)
            ListBox1.Items.Add("FiguraEscala.Flags.ToString: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).FiguraEscala.Flags.ToString)
            ListBox1.Items.Add("LegIndice: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).LegIndice)
            ListBox1.Items.Add("Nomeconta: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Nomeconta)
            ListBox1.Items.Add("NomeLegenda: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).NomeLegenda)
            ListBox1.Items.Add("Path: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Path)
            ListBox1.Items.Add("Rectangle.Width: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Rectangle.Width)
            ListBox1.Items.Add("StringQuery: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).StringQuery)
            ListBox1.Items.Add("Tipo: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Tipo)
            ListBox1.Items.Add("Tipoprivilia: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).Tipoprivilia)
            ListBox1.Items.Add("TipoRange: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).TipoRange)
            ListBox1.Items.Add("TipoTematico: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).TipoTematico)
            ListBox1.Items.Add("ToString: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).ToString)
            ' These object members are checked first so that a missing one is listed as Nothing
            ' instead of throwing, which would cut the rest of the list short.
            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pFont IsNot Nothing Then
                ListBox1.Items.Add("pFont.Name: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pFont.Name)
            Else
                ListBox1.Items.Add("pFont.Name: Nothing")
            End If
            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pImagem IsNot Nothing Then
                ListBox1.Items.Add("pImagem.File: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pImagem.File)
            Else
                ListBox1.Items.Add("pImagem.File: Nothing")
            End If

            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pLabel IsNot Nothing Then
                ListBox1.Items.Add("pLabel.Field: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pLabel.Field)
            Else
                ListBox1.Items.Add("pLabel.Field: Nothing")
            End If
            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pLabelRender IsNot Nothing Then
                ListBox1.Items.Add("pLabelRender.Field: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pLabelRender.Field)
            Else
                ListBox1.Items.Add("pLabelRender.Field: Nothing")
            End If
            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pTema IsNot Nothing Then
                ListBox1.Items.Add("pTema.File: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).pTema.File)
            Else
                ListBox1.Items.Add("pTema.File: Nothing")
            End If
            If mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).RecordsQuery IsNot Nothing Then
                ListBox1.Items.Add("RecordsQuery.Count: " & mdlGlobal.Current.ptema(mdlGlobal.Current.TemaAtivo).RecordsQuery.Count)
            Else
                ListBox1.Items.Add("RecordsQuery.Count: Nothing")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End If
End Sub

Private Sub Label53_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label53.DoubleClick
    ' contador is not reset by the code shown, so GroupBox3 is hidden only on the fourth
    ' double-click; later double-clicks just keep counting. A new instance of the form starts
    ' again from zero.
    contador = contador + 1
    If contador = 4 Then
        GroupBox3.Visible = False
    End If
End Sub

Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    ' ShowDialog blocks until frmTeste closes. The Using block then disposes the dialog.
    Using a As New frmTeste
        a.ShowDialog()
    End Using

End Sub

Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    ' Only the caption changes. Any starting caption other than Normal switches to Normal on the
    ' first click, and after that the caption alternates.
    If Button2.Text = "Normal" Then
        Button2.Text = "Master"
    Else
        Button2.Text = "Normal"
    End If
End Sub
End Class
