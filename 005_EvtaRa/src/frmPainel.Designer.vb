<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPainel
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ativo As System.Windows.Forms.Label
    Friend WithEvents salvarsimnao As System.Windows.Forms.Label
    Friend WithEvents dblScale As System.Windows.Forms.Label
    Friend WithEvents Current As System.Windows.Forms.Label
    Friend WithEvents contamapa As System.Windows.Forms.Label
    Friend WithEvents contaconexao As System.Windows.Forms.Label
    Friend WithEvents primeiro As System.Windows.Forms.Label
    Friend WithEvents path As System.Windows.Forms.Label
    Friend WithEvents fechar As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents pathconection As System.Windows.Forms.Label
    Friend WithEvents ProgramPath As System.Windows.Forms.Label
    Friend WithEvents FraseSQL As System.Windows.Forms.Label
    Friend WithEvents NomeQuery As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cur As System.Windows.Forms.Label
    Friend WithEvents time2 As System.Windows.Forms.Label
    Friend WithEvents time As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents naopiscar As System.Windows.Forms.Label
    Friend WithEvents testeindice As System.Windows.Forms.Label
    Friend WithEvents featureid As System.Windows.Forms.Label
    Friend WithEvents CampoTematico As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents letras As System.Windows.Forms.Label
    Friend WithEvents NameConexao As System.Windows.Forms.Label
    Friend WithEvents Conexao As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents IndiceLegendaAtivo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TemaAtivo As System.Windows.Forms.Label
    Friend WithEvents MenuLegenda As System.Windows.Forms.Label
    Friend WithEvents contazoomredo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents strMapaAcao As System.Windows.Forms.Label
    Friend WithEvents controlep As System.Windows.Forms.Label
    Friend WithEvents TipoTematico As System.Windows.Forms.Label
    Friend WithEvents controlet As System.Windows.Forms.Label
    Friend WithEvents Ranges As System.Windows.Forms.Label
    Friend WithEvents controlel As System.Windows.Forms.Label
    Friend WithEvents contafiguras As System.Windows.Forms.Label
    Friend WithEvents tamanhoi As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents controler As System.Windows.Forms.Label
    Friend WithEvents controlee As System.Windows.Forms.Label
    Friend WithEvents tamanhof As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents contashape As System.Windows.Forms.Label
    Friend WithEvents TipoRange As System.Windows.Forms.Label
    Friend WithEvents contamapatema As System.Windows.Forms.Label
    Friend WithEvents frmMapaColection As System.Windows.Forms.GroupBox
    Friend WithEvents frm9 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents frm8 As System.Windows.Forms.Label
    Friend WithEvents frm7 As System.Windows.Forms.Label
    Friend WithEvents frm6 As System.Windows.Forms.Label
    Friend WithEvents frm5 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents frm4 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents frm3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents frm2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents frm1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents frm0 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPainel))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TipoRange = New System.Windows.Forms.Label
        Me.tamanhof = New System.Windows.Forms.Label
        Me.tamanhoi = New System.Windows.Forms.Label
        Me.contafiguras = New System.Windows.Forms.Label
        Me.Ranges = New System.Windows.Forms.Label
        Me.TipoTematico = New System.Windows.Forms.Label
        Me.CampoTematico = New System.Windows.Forms.Label
        Me.NomeQuery = New System.Windows.Forms.Label
        Me.FraseSQL = New System.Windows.Forms.Label
        Me.ProgramPath = New System.Windows.Forms.Label
        Me.pathconection = New System.Windows.Forms.Label
        Me.path = New System.Windows.Forms.Label
        Me.primeiro = New System.Windows.Forms.Label
        Me.contaconexao = New System.Windows.Forms.Label
        Me.contamapa = New System.Windows.Forms.Label
        Me.contamapatema = New System.Windows.Forms.Label
        Me.Current = New System.Windows.Forms.Label
        Me.dblScale = New System.Windows.Forms.Label
        Me.salvarsimnao = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.frmMapaColection = New System.Windows.Forms.GroupBox
        Me.frm9 = New System.Windows.Forms.Label
        Me.frm8 = New System.Windows.Forms.Label
        Me.frm7 = New System.Windows.Forms.Label
        Me.frm6 = New System.Windows.Forms.Label
        Me.frm5 = New System.Windows.Forms.Label
        Me.frm4 = New System.Windows.Forms.Label
        Me.frm3 = New System.Windows.Forms.Label
        Me.frm2 = New System.Windows.Forms.Label
        Me.frm1 = New System.Windows.Forms.Label
        Me.frm0 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ativo = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.fechar = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cur = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.time2 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.time = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.naopiscar = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.testeindice = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.featureid = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Conexao = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.NameConexao = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.letras = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.IndiceLegendaAtivo = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TemaAtivo = New System.Windows.Forms.Label
        Me.MenuLegenda = New System.Windows.Forms.Label
        Me.contazoomredo = New System.Windows.Forms.Label
        Me.strMapaAcao = New System.Windows.Forms.Label
        Me.controlep = New System.Windows.Forms.Label
        Me.controlet = New System.Windows.Forms.Label
        Me.controlel = New System.Windows.Forms.Label
        Me.controler = New System.Windows.Forms.Label
        Me.controlee = New System.Windows.Forms.Label
        Me.contashape = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.frmMapaColection.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TipoRange)
        Me.GroupBox1.Controls.Add(Me.tamanhof)
        Me.GroupBox1.Controls.Add(Me.tamanhoi)
        Me.GroupBox1.Controls.Add(Me.contafiguras)
        Me.GroupBox1.Controls.Add(Me.Ranges)
        Me.GroupBox1.Controls.Add(Me.TipoTematico)
        Me.GroupBox1.Controls.Add(Me.CampoTematico)
        Me.GroupBox1.Controls.Add(Me.NomeQuery)
        Me.GroupBox1.Controls.Add(Me.FraseSQL)
        Me.GroupBox1.Controls.Add(Me.ProgramPath)
        Me.GroupBox1.Controls.Add(Me.pathconection)
        Me.GroupBox1.Controls.Add(Me.path)
        Me.GroupBox1.Controls.Add(Me.primeiro)
        Me.GroupBox1.Controls.Add(Me.contaconexao)
        Me.GroupBox1.Controls.Add(Me.contamapa)
        Me.GroupBox1.Controls.Add(Me.contamapatema)
        Me.GroupBox1.Controls.Add(Me.Current)
        Me.GroupBox1.Controls.Add(Me.dblScale)
        Me.GroupBox1.Controls.Add(Me.salvarsimnao)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 336)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "mdlglobal"
        '
        'TipoRange
        '
        Me.TipoRange.AutoSize = True
        Me.TipoRange.Location = New System.Drawing.Point(112, 312)
        Me.TipoRange.Name = "TipoRange"
        Me.TipoRange.Size = New System.Drawing.Size(71, 16)
        Me.TipoRange.TabIndex = 41
        Me.TipoRange.Text = "salvarsimnao"
        '
        'tamanhof
        '
        Me.tamanhof.AutoSize = True
        Me.tamanhof.Location = New System.Drawing.Point(112, 296)
        Me.tamanhof.Name = "tamanhof"
        Me.tamanhof.Size = New System.Drawing.Size(71, 16)
        Me.tamanhof.TabIndex = 40
        Me.tamanhof.Text = "salvarsimnao"
        '
        'tamanhoi
        '
        Me.tamanhoi.AutoSize = True
        Me.tamanhoi.Location = New System.Drawing.Point(112, 280)
        Me.tamanhoi.Name = "tamanhoi"
        Me.tamanhoi.Size = New System.Drawing.Size(71, 16)
        Me.tamanhoi.TabIndex = 39
        Me.tamanhoi.Text = "salvarsimnao"
        '
        'contafiguras
        '
        Me.contafiguras.AutoSize = True
        Me.contafiguras.Location = New System.Drawing.Point(112, 264)
        Me.contafiguras.Name = "contafiguras"
        Me.contafiguras.Size = New System.Drawing.Size(71, 16)
        Me.contafiguras.TabIndex = 38
        Me.contafiguras.Text = "salvarsimnao"
        '
        'Ranges
        '
        Me.Ranges.AutoSize = True
        Me.Ranges.Location = New System.Drawing.Point(112, 248)
        Me.Ranges.Name = "Ranges"
        Me.Ranges.Size = New System.Drawing.Size(71, 16)
        Me.Ranges.TabIndex = 37
        Me.Ranges.Text = "salvarsimnao"
        '
        'TipoTematico
        '
        Me.TipoTematico.AutoSize = True
        Me.TipoTematico.Location = New System.Drawing.Point(112, 232)
        Me.TipoTematico.Name = "TipoTematico"
        Me.TipoTematico.Size = New System.Drawing.Size(71, 16)
        Me.TipoTematico.TabIndex = 36
        Me.TipoTematico.Text = "salvarsimnao"
        '
        'CampoTematico
        '
        Me.CampoTematico.AutoSize = True
        Me.CampoTematico.Location = New System.Drawing.Point(112, 216)
        Me.CampoTematico.Name = "CampoTematico"
        Me.CampoTematico.Size = New System.Drawing.Size(71, 16)
        Me.CampoTematico.TabIndex = 34
        Me.CampoTematico.Text = "salvarsimnao"
        '
        'NomeQuery
        '
        Me.NomeQuery.AutoSize = True
        Me.NomeQuery.Location = New System.Drawing.Point(112, 200)
        Me.NomeQuery.Name = "NomeQuery"
        Me.NomeQuery.Size = New System.Drawing.Size(71, 16)
        Me.NomeQuery.TabIndex = 32
        Me.NomeQuery.Text = "salvarsimnao"
        '
        'FraseSQL
        '
        Me.FraseSQL.AutoSize = True
        Me.FraseSQL.Location = New System.Drawing.Point(112, 184)
        Me.FraseSQL.Name = "FraseSQL"
        Me.FraseSQL.Size = New System.Drawing.Size(71, 16)
        Me.FraseSQL.TabIndex = 31
        Me.FraseSQL.Text = "salvarsimnao"
        '
        'ProgramPath
        '
        Me.ProgramPath.AutoSize = True
        Me.ProgramPath.Location = New System.Drawing.Point(112, 168)
        Me.ProgramPath.Name = "ProgramPath"
        Me.ProgramPath.Size = New System.Drawing.Size(71, 16)
        Me.ProgramPath.TabIndex = 30
        Me.ProgramPath.Text = "salvarsimnao"
        '
        'pathconection
        '
        Me.pathconection.AutoSize = True
        Me.pathconection.Location = New System.Drawing.Point(112, 152)
        Me.pathconection.Name = "pathconection"
        Me.pathconection.Size = New System.Drawing.Size(71, 16)
        Me.pathconection.TabIndex = 29
        Me.pathconection.Text = "salvarsimnao"
        '
        'path
        '
        Me.path.AutoSize = True
        Me.path.Location = New System.Drawing.Point(112, 136)
        Me.path.Name = "path"
        Me.path.Size = New System.Drawing.Size(71, 16)
        Me.path.TabIndex = 28
        Me.path.Text = "salvarsimnao"
        '
        'primeiro
        '
        Me.primeiro.AutoSize = True
        Me.primeiro.Location = New System.Drawing.Point(112, 120)
        Me.primeiro.Name = "primeiro"
        Me.primeiro.Size = New System.Drawing.Size(71, 16)
        Me.primeiro.TabIndex = 27
        Me.primeiro.Text = "salvarsimnao"
        '
        'contaconexao
        '
        Me.contaconexao.AutoSize = True
        Me.contaconexao.Location = New System.Drawing.Point(112, 104)
        Me.contaconexao.Name = "contaconexao"
        Me.contaconexao.Size = New System.Drawing.Size(71, 16)
        Me.contaconexao.TabIndex = 26
        Me.contaconexao.Text = "salvarsimnao"
        '
        'contamapa
        '
        Me.contamapa.AutoSize = True
        Me.contamapa.Location = New System.Drawing.Point(112, 88)
        Me.contamapa.Name = "contamapa"
        Me.contamapa.Size = New System.Drawing.Size(71, 16)
        Me.contamapa.TabIndex = 25
        Me.contamapa.Text = "salvarsimnao"
        '
        'contamapatema
        '
        Me.contamapatema.AutoSize = True
        Me.contamapatema.Location = New System.Drawing.Point(112, 72)
        Me.contamapatema.Name = "contamapatema"
        Me.contamapatema.Size = New System.Drawing.Size(71, 16)
        Me.contamapatema.TabIndex = 24
        Me.contamapatema.Text = "salvarsimnao"
        '
        'Current
        '
        Me.Current.AutoSize = True
        Me.Current.Location = New System.Drawing.Point(112, 56)
        Me.Current.Name = "Current"
        Me.Current.Size = New System.Drawing.Size(71, 16)
        Me.Current.TabIndex = 23
        Me.Current.Text = "salvarsimnao"
        '
        'dblScale
        '
        Me.dblScale.AutoSize = True
        Me.dblScale.Location = New System.Drawing.Point(112, 40)
        Me.dblScale.Name = "dblScale"
        Me.dblScale.Size = New System.Drawing.Size(71, 16)
        Me.dblScale.TabIndex = 22
        Me.dblScale.Text = "salvarsimnao"
        '
        'salvarsimnao
        '
        Me.salvarsimnao.AutoSize = True
        Me.salvarsimnao.Location = New System.Drawing.Point(112, 24)
        Me.salvarsimnao.Name = "salvarsimnao"
        Me.salvarsimnao.Size = New System.Drawing.Size(71, 16)
        Me.salvarsimnao.TabIndex = 21
        Me.salvarsimnao.Text = "salvarsimnao"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 312)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 16)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "TipoRange"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 296)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 16)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "tamanhof"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 280)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "tamanhoi"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 264)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 16)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "contafiguras"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 16)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Ranges"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 232)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "TipoTematico"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 16)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "CampoTematico"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "NomeQuery"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "FraseSQL"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "ProgramPath"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "pathconection"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "path"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "primeiro"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "contaconexao"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "contamapatema"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "contamapa"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Current"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "dblScale"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "salvarsimnao"
        '
        'frmMapaColection
        '
        Me.frmMapaColection.Controls.Add(Me.frm9)
        Me.frmMapaColection.Controls.Add(Me.frm8)
        Me.frmMapaColection.Controls.Add(Me.frm7)
        Me.frmMapaColection.Controls.Add(Me.frm6)
        Me.frmMapaColection.Controls.Add(Me.frm5)
        Me.frmMapaColection.Controls.Add(Me.frm4)
        Me.frmMapaColection.Controls.Add(Me.frm3)
        Me.frmMapaColection.Controls.Add(Me.frm2)
        Me.frmMapaColection.Controls.Add(Me.frm1)
        Me.frmMapaColection.Controls.Add(Me.frm0)
        Me.frmMapaColection.Controls.Add(Me.Label30)
        Me.frmMapaColection.Controls.Add(Me.Label31)
        Me.frmMapaColection.Controls.Add(Me.Label32)
        Me.frmMapaColection.Controls.Add(Me.Label33)
        Me.frmMapaColection.Controls.Add(Me.Label34)
        Me.frmMapaColection.Controls.Add(Me.Label35)
        Me.frmMapaColection.Controls.Add(Me.Label36)
        Me.frmMapaColection.Controls.Add(Me.Label37)
        Me.frmMapaColection.Controls.Add(Me.Label38)
        Me.frmMapaColection.Controls.Add(Me.Label39)
        Me.frmMapaColection.Location = New System.Drawing.Point(8, 336)
        Me.frmMapaColection.Name = "frmMapaColection"
        Me.frmMapaColection.Size = New System.Drawing.Size(264, 104)
        Me.frmMapaColection.TabIndex = 1
        Me.frmMapaColection.TabStop = False
        Me.frmMapaColection.Text = "frmMapaColection"
        '
        'frm9
        '
        Me.frm9.AutoSize = True
        Me.frm9.Location = New System.Drawing.Point(176, 80)
        Me.frm9.Name = "frm9"
        Me.frm9.Size = New System.Drawing.Size(71, 16)
        Me.frm9.TabIndex = 50
        Me.frm9.Text = "salvarsimnao"
        '
        'frm8
        '
        Me.frm8.AutoSize = True
        Me.frm8.Location = New System.Drawing.Point(176, 64)
        Me.frm8.Name = "frm8"
        Me.frm8.Size = New System.Drawing.Size(71, 16)
        Me.frm8.TabIndex = 49
        Me.frm8.Text = "salvarsimnao"
        '
        'frm7
        '
        Me.frm7.AutoSize = True
        Me.frm7.Location = New System.Drawing.Point(176, 48)
        Me.frm7.Name = "frm7"
        Me.frm7.Size = New System.Drawing.Size(71, 16)
        Me.frm7.TabIndex = 48
        Me.frm7.Text = "salvarsimnao"
        '
        'frm6
        '
        Me.frm6.AutoSize = True
        Me.frm6.Location = New System.Drawing.Point(176, 32)
        Me.frm6.Name = "frm6"
        Me.frm6.Size = New System.Drawing.Size(71, 16)
        Me.frm6.TabIndex = 47
        Me.frm6.Text = "salvarsimnao"
        '
        'frm5
        '
        Me.frm5.AutoSize = True
        Me.frm5.Location = New System.Drawing.Point(176, 16)
        Me.frm5.Name = "frm5"
        Me.frm5.Size = New System.Drawing.Size(71, 16)
        Me.frm5.TabIndex = 46
        Me.frm5.Text = "salvarsimnao"
        '
        'frm4
        '
        Me.frm4.AutoSize = True
        Me.frm4.Location = New System.Drawing.Point(48, 80)
        Me.frm4.Name = "frm4"
        Me.frm4.Size = New System.Drawing.Size(71, 16)
        Me.frm4.TabIndex = 45
        Me.frm4.Text = "salvarsimnao"
        '
        'frm3
        '
        Me.frm3.AutoSize = True
        Me.frm3.Location = New System.Drawing.Point(48, 64)
        Me.frm3.Name = "frm3"
        Me.frm3.Size = New System.Drawing.Size(71, 16)
        Me.frm3.TabIndex = 44
        Me.frm3.Text = "salvarsimnao"
        '
        'frm2
        '
        Me.frm2.AutoSize = True
        Me.frm2.Location = New System.Drawing.Point(48, 48)
        Me.frm2.Name = "frm2"
        Me.frm2.Size = New System.Drawing.Size(71, 16)
        Me.frm2.TabIndex = 43
        Me.frm2.Text = "salvarsimnao"
        '
        'frm1
        '
        Me.frm1.AutoSize = True
        Me.frm1.Location = New System.Drawing.Point(48, 32)
        Me.frm1.Name = "frm1"
        Me.frm1.Size = New System.Drawing.Size(71, 16)
        Me.frm1.TabIndex = 42
        Me.frm1.Text = "salvarsimnao"
        '
        'frm0
        '
        Me.frm0.AutoSize = True
        Me.frm0.Location = New System.Drawing.Point(48, 16)
        Me.frm0.Name = "frm0"
        Me.frm0.Size = New System.Drawing.Size(45, 16)
        Me.frm0.TabIndex = 41
        Me.frm0.Text = "Label29"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(144, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 16)
        Me.Label30.TabIndex = 40
        Me.Label30.Text = "frm9"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(144, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 16)
        Me.Label31.TabIndex = 39
        Me.Label31.Text = "frm8"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(144, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 16)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "frm7"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(144, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 16)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "frm6"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(144, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 16)
        Me.Label34.TabIndex = 36
        Me.Label34.Text = "frm5"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 16)
        Me.Label35.TabIndex = 35
        Me.Label35.Text = "frm3"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 16)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "frm4"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 16)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "frm2"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 32)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 16)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "frm1"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 16)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "frm0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ativo)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.fechar)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.cur)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.time2)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.time)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.naopiscar)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.testeindice)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.featureid)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Conexao)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.NameConexao)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.letras)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.IndiceLegendaAtivo)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TemaAtivo)
        Me.GroupBox2.Controls.Add(Me.MenuLegenda)
        Me.GroupBox2.Controls.Add(Me.contazoomredo)
        Me.GroupBox2.Controls.Add(Me.strMapaAcao)
        Me.GroupBox2.Controls.Add(Me.controlep)
        Me.GroupBox2.Controls.Add(Me.controlet)
        Me.GroupBox2.Controls.Add(Me.controlel)
        Me.GroupBox2.Controls.Add(Me.controler)
        Me.GroupBox2.Controls.Add(Me.controlee)
        Me.GroupBox2.Controls.Add(Me.contashape)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Location = New System.Drawing.Point(288, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 384)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Mapa"
        '
        'ativo
        '
        Me.ativo.AutoSize = True
        Me.ativo.Location = New System.Drawing.Point(80, 352)
        Me.ativo.Name = "ativo"
        Me.ativo.Size = New System.Drawing.Size(0, 16)
        Me.ativo.TabIndex = 74
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(8, 352)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(64, 16)
        Me.Label53.TabIndex = 73
        Me.Label53.Text = "ativo"
        '
        'fechar
        '
        Me.fechar.AutoSize = True
        Me.fechar.Location = New System.Drawing.Point(80, 336)
        Me.fechar.Name = "fechar"
        Me.fechar.Size = New System.Drawing.Size(0, 16)
        Me.fechar.TabIndex = 72
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 336)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 16)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "fechar"
        '
        'cur
        '
        Me.cur.AutoSize = True
        Me.cur.Location = New System.Drawing.Point(80, 320)
        Me.cur.Name = "cur"
        Me.cur.Size = New System.Drawing.Size(0, 16)
        Me.cur.TabIndex = 70
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 320)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(64, 16)
        Me.Label52.TabIndex = 69
        Me.Label52.Text = "cur"
        '
        'time2
        '
        Me.time2.AutoSize = True
        Me.time2.Location = New System.Drawing.Point(80, 304)
        Me.time2.Name = "time2"
        Me.time2.Size = New System.Drawing.Size(0, 16)
        Me.time2.TabIndex = 68
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(8, 304)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(64, 16)
        Me.Label50.TabIndex = 67
        Me.Label50.Text = "time2"
        '
        'time
        '
        Me.time.AutoSize = True
        Me.time.Location = New System.Drawing.Point(80, 288)
        Me.time.Name = "time"
        Me.time.Size = New System.Drawing.Size(0, 16)
        Me.time.TabIndex = 66
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 288)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "time"
        '
        'naopiscar
        '
        Me.naopiscar.AutoSize = True
        Me.naopiscar.Location = New System.Drawing.Point(80, 272)
        Me.naopiscar.Name = "naopiscar"
        Me.naopiscar.Size = New System.Drawing.Size(0, 16)
        Me.naopiscar.TabIndex = 64
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 272)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 16)
        Me.Label29.TabIndex = 63
        Me.Label29.Text = "naopiscar"
        '
        'testeindice
        '
        Me.testeindice.AutoSize = True
        Me.testeindice.Location = New System.Drawing.Point(80, 256)
        Me.testeindice.Name = "testeindice"
        Me.testeindice.Size = New System.Drawing.Size(0, 16)
        Me.testeindice.TabIndex = 62
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 256)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 61
        Me.Label27.Text = "testeindice"
        '
        'featureid
        '
        Me.featureid.AutoSize = True
        Me.featureid.Location = New System.Drawing.Point(80, 240)
        Me.featureid.Name = "featureid"
        Me.featureid.Size = New System.Drawing.Size(0, 16)
        Me.featureid.TabIndex = 60
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "featureid"
        '
        'Conexao
        '
        Me.Conexao.AutoSize = True
        Me.Conexao.Location = New System.Drawing.Point(80, 192)
        Me.Conexao.Name = "Conexao"
        Me.Conexao.Size = New System.Drawing.Size(0, 16)
        Me.Conexao.TabIndex = 58
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 192)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 16)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Conexao"
        '
        'NameConexao
        '
        Me.NameConexao.AutoSize = True
        Me.NameConexao.Location = New System.Drawing.Point(80, 208)
        Me.NameConexao.Name = "NameConexao"
        Me.NameConexao.Size = New System.Drawing.Size(0, 16)
        Me.NameConexao.TabIndex = 56
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 208)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 16)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "NameConexao"
        '
        'letras
        '
        Me.letras.AutoSize = True
        Me.letras.Location = New System.Drawing.Point(80, 224)
        Me.letras.Name = "letras"
        Me.letras.Size = New System.Drawing.Size(0, 16)
        Me.letras.TabIndex = 54
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "letras"
        '
        'IndiceLegendaAtivo
        '
        Me.IndiceLegendaAtivo.AutoSize = True
        Me.IndiceLegendaAtivo.Location = New System.Drawing.Point(80, 176)
        Me.IndiceLegendaAtivo.Name = "IndiceLegendaAtivo"
        Me.IndiceLegendaAtivo.Size = New System.Drawing.Size(0, 16)
        Me.IndiceLegendaAtivo.TabIndex = 52
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "IndiceLegendaAtivo"
        '
        'TemaAtivo
        '
        Me.TemaAtivo.AutoSize = True
        Me.TemaAtivo.Location = New System.Drawing.Point(80, 160)
        Me.TemaAtivo.Name = "TemaAtivo"
        Me.TemaAtivo.Size = New System.Drawing.Size(0, 16)
        Me.TemaAtivo.TabIndex = 50
        '
        'MenuLegenda
        '
        Me.MenuLegenda.AutoSize = True
        Me.MenuLegenda.Location = New System.Drawing.Point(80, 144)
        Me.MenuLegenda.Name = "MenuLegenda"
        Me.MenuLegenda.Size = New System.Drawing.Size(0, 16)
        Me.MenuLegenda.TabIndex = 49
        '
        'contazoomredo
        '
        Me.contazoomredo.AutoSize = True
        Me.contazoomredo.Location = New System.Drawing.Point(88, 128)
        Me.contazoomredo.Name = "contazoomredo"
        Me.contazoomredo.Size = New System.Drawing.Size(0, 16)
        Me.contazoomredo.TabIndex = 48
        '
        'strMapaAcao
        '
        Me.strMapaAcao.AutoSize = True
        Me.strMapaAcao.Location = New System.Drawing.Point(80, 112)
        Me.strMapaAcao.Name = "strMapaAcao"
        Me.strMapaAcao.Size = New System.Drawing.Size(0, 16)
        Me.strMapaAcao.TabIndex = 47
        '
        'controlep
        '
        Me.controlep.AutoSize = True
        Me.controlep.Location = New System.Drawing.Point(80, 96)
        Me.controlep.Name = "controlep"
        Me.controlep.Size = New System.Drawing.Size(0, 16)
        Me.controlep.TabIndex = 46
        '
        'controlet
        '
        Me.controlet.AutoSize = True
        Me.controlet.Location = New System.Drawing.Point(80, 80)
        Me.controlet.Name = "controlet"
        Me.controlet.Size = New System.Drawing.Size(0, 16)
        Me.controlet.TabIndex = 45
        '
        'controlel
        '
        Me.controlel.AutoSize = True
        Me.controlel.Location = New System.Drawing.Point(80, 64)
        Me.controlel.Name = "controlel"
        Me.controlel.Size = New System.Drawing.Size(0, 16)
        Me.controlel.TabIndex = 44
        '
        'controler
        '
        Me.controler.AutoSize = True
        Me.controler.Location = New System.Drawing.Point(80, 48)
        Me.controler.Name = "controler"
        Me.controler.Size = New System.Drawing.Size(0, 16)
        Me.controler.TabIndex = 43
        '
        'controlee
        '
        Me.controlee.AutoSize = True
        Me.controlee.Location = New System.Drawing.Point(80, 32)
        Me.controlee.Name = "controlee"
        Me.controlee.Size = New System.Drawing.Size(0, 16)
        Me.controlee.TabIndex = 42
        '
        'contashape
        '
        Me.contashape.AutoSize = True
        Me.contashape.Location = New System.Drawing.Point(80, 16)
        Me.contashape.Name = "contashape"
        Me.contashape.Size = New System.Drawing.Size(0, 16)
        Me.contashape.TabIndex = 41
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 160)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(64, 16)
        Me.Label40.TabIndex = 40
        Me.Label40.Text = "TemaAtivo"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(1, 144)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(88, 16)
        Me.Label41.TabIndex = 39
        Me.Label41.Text = "MenuLegenda"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(0, 128)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 16)
        Me.Label42.TabIndex = 38
        Me.Label42.Text = "contazoomredo"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(8, 112)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 16)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "strMapaAcao"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(8, 96)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(56, 16)
        Me.Label44.TabIndex = 36
        Me.Label44.Text = "controlep"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(8, 64)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 16)
        Me.Label45.TabIndex = 35
        Me.Label45.Text = "controlel"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(8, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 16)
        Me.Label46.TabIndex = 34
        Me.Label46.Text = "controlet"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 16)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "controler"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(8, 32)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 16)
        Me.Label48.TabIndex = 32
        Me.Label48.Text = "controlee"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(8, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(64, 16)
        Me.Label49.TabIndex = 31
        Me.Label49.Text = "contashape"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(536, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(168, 212)
        Me.ListBox1.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(536, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(176, 216)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(536, 240)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(176, 200)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 400)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "teste"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(424, 408)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 24)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Normal"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(416, 392)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 16)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Normal / Master"
        '
        'frmPainel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(712, 446)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.frmMapaColection)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmPainel"
        Me.Text = "Painel de Variáveis"
        Me.GroupBox1.ResumeLayout(False)
        Me.frmMapaColection.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
