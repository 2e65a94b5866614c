Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStiloTematico))
        Me.Graphic = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lbMin = New System.Windows.Forms.Label
        Me.lbMax = New System.Windows.Forms.Label
        Me.lbQuantite = New System.Windows.Forms.Label
        Me.lbCor = New System.Windows.Forms.Label
        Me.panelRanges = New System.Windows.Forms.Panel
        Me.btCustom = New System.Windows.Forms.Button
        Me.cbOutlineUnique = New System.Windows.Forms.CheckBox
        Me.lbField = New System.Windows.Forms.Label
        Me.lvrender = New System.Windows.Forms.ListView
        Me.col = New System.Windows.Forms.ColumnHeader
        Me.ilIcones = New System.Windows.Forms.ImageList(Me.components)
        Me.gbRange = New System.Windows.Forms.GroupBox
        Me.cbApplySize = New System.Windows.Forms.CheckBox
        Me.cbApllyColorRange = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbClassification = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudSimboloFinal = New System.Windows.Forms.NumericUpDown
        Me.nudSimboloInicial = New System.Windows.Forms.NumericUpDown
        Me.pbCorFinal = New System.Windows.Forms.PictureBox
        Me.pbCorInicial = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudRanges = New System.Windows.Forms.NumericUpDown
        Me.cbOutlineRanges = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.gbDot = New System.Windows.Forms.GroupBox
        Me.tbDotValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.pbDotColor = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudDotSize = New System.Windows.Forms.NumericUpDown
        Me.btRefresh = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.MapText = New AxMapObjectsLT2.AxMap
        Me.GroupBoxTexto = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBoxLabelPlacer = New System.Windows.Forms.GroupBox
        Me.CheckBoxPlaceOn = New System.Windows.Forms.CheckBox
        Me.CheckBoxPlaceBelow = New System.Windows.Forms.CheckBox
        Me.CheckBoxPlaceAbove = New System.Windows.Forms.CheckBox
        Me.PictureBoxfeature = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBoxScaleDependent = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.nudSize = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboBoxField = New System.Windows.Forms.ComboBox
        Me.CheckBoxDisplay = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxAllow = New System.Windows.Forms.CheckBox
        Me.CheckBoxMask = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ButtonMask = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btApply = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.cd = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.Graphic.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbRange.SuspendLayout()
        CType(Me.nudSimboloFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSimboloInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDot.SuspendLayout()
        CType(Me.nudDotSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.MapText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTexto.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxLabelPlacer.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Graphic
        '
        Me.Graphic.Controls.Add(Me.TabPage1)
        Me.Graphic.Controls.Add(Me.TabPage2)
        Me.Graphic.Location = New System.Drawing.Point(0, 0)
        Me.Graphic.Name = "Graphic"
        Me.Graphic.SelectedIndex = 0
        Me.Graphic.Size = New System.Drawing.Size(560, 384)
        Me.Graphic.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Graphic.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbMin)
        Me.TabPage1.Controls.Add(Me.lbMax)
        Me.TabPage1.Controls.Add(Me.lbQuantite)
        Me.TabPage1.Controls.Add(Me.lbCor)
        Me.TabPage1.Controls.Add(Me.panelRanges)
        Me.TabPage1.Controls.Add(Me.btCustom)
        Me.TabPage1.Controls.Add(Me.cbOutlineUnique)
        Me.TabPage1.Controls.Add(Me.lbField)
        Me.TabPage1.Controls.Add(Me.lvrender)
        Me.TabPage1.Controls.Add(Me.gbRange)
        Me.TabPage1.Controls.Add(Me.gbDot)
        Me.TabPage1.Controls.Add(Me.btRefresh)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(552, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Graphic"
        '
        'lbMin
        '
        Me.lbMin.AutoSize = True
        Me.lbMin.Location = New System.Drawing.Point(94, 8)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(50, 16)
        Me.lbMin.TabIndex = 33
        Me.lbMin.Text = "Minimum"
        Me.lbMin.Visible = False
        '
        'lbMax
        '
        Me.lbMax.AutoSize = True
        Me.lbMax.Location = New System.Drawing.Point(188, 8)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(53, 16)
        Me.lbMax.TabIndex = 32
        Me.lbMax.Text = "Maximum"
        Me.lbMax.Visible = False
        '
        'lbQuantite
        '
        Me.lbQuantite.AutoSize = True
        Me.lbQuantite.Location = New System.Drawing.Point(52, 8)
        Me.lbQuantite.Name = "lbQuantite"
        Me.lbQuantite.Size = New System.Drawing.Size(38, 16)
        Me.lbQuantite.TabIndex = 31
        Me.lbQuantite.Text = "Quant."
        Me.lbQuantite.Visible = False
        '
        'lbCor
        '
        Me.lbCor.AutoSize = True
        Me.lbCor.Location = New System.Drawing.Point(11, 8)
        Me.lbCor.Name = "lbCor"
        Me.lbCor.Size = New System.Drawing.Size(31, 16)
        Me.lbCor.TabIndex = 30
        Me.lbCor.Text = "Color"
        Me.lbCor.Visible = False
        '
        'panelRanges
        '
        Me.panelRanges.AutoScroll = True
        Me.panelRanges.BackColor = System.Drawing.Color.White
        Me.panelRanges.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelRanges.Location = New System.Drawing.Point(8, 24)
        Me.panelRanges.Name = "panelRanges"
        Me.panelRanges.Size = New System.Drawing.Size(312, 280)
        Me.panelRanges.TabIndex = 29
        Me.panelRanges.Visible = False
        '
        'btCustom
        '
        Me.btCustom.Location = New System.Drawing.Point(8, 328)
        Me.btCustom.Name = "btCustom"
        Me.btCustom.Size = New System.Drawing.Size(96, 24)
        Me.btCustom.TabIndex = 28
        Me.btCustom.Text = "Define Values"
        Me.btCustom.Visible = False
        '
        'cbOutlineUnique
        '
        Me.cbOutlineUnique.Location = New System.Drawing.Point(328, 40)
        Me.cbOutlineUnique.Name = "cbOutlineUnique"
        Me.cbOutlineUnique.Size = New System.Drawing.Size(216, 24)
        Me.cbOutlineUnique.TabIndex = 2
        Me.cbOutlineUnique.Text = "Outline"
        Me.cbOutlineUnique.Visible = False
        '
        'lbField
        '
        Me.lbField.AutoSize = True
        Me.lbField.Location = New System.Drawing.Point(328, 24)
        Me.lbField.Name = "lbField"
        Me.lbField.Size = New System.Drawing.Size(54, 16)
        Me.lbField.TabIndex = 27
        Me.lbField.Text = "Dot Value"
        '
        'lvrender
        '
        Me.lvrender.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvrender.AutoArrange = False
        Me.lvrender.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col})
        Me.lvrender.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvrender.LabelWrap = False
        Me.lvrender.Location = New System.Drawing.Point(8, 24)
        Me.lvrender.MultiSelect = False
        Me.lvrender.Name = "lvrender"
        Me.lvrender.Size = New System.Drawing.Size(312, 280)
        Me.lvrender.SmallImageList = Me.ilIcones
        Me.lvrender.TabIndex = 0
        Me.lvrender.View = System.Windows.Forms.View.Details
        '
        'col
        '
        Me.col.Width = 160
        '
        'ilIcones
        '
        Me.ilIcones.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilIcones.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilIcones.ImageStream = CType(resources.GetObject("ilIcones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcones.TransparentColor = System.Drawing.Color.Transparent
        '
        'gbRange
        '
        Me.gbRange.Controls.Add(Me.cbApplySize)
        Me.gbRange.Controls.Add(Me.cbApllyColorRange)
        Me.gbRange.Controls.Add(Me.Label9)
        Me.gbRange.Controls.Add(Me.cbClassification)
        Me.gbRange.Controls.Add(Me.Label8)
        Me.gbRange.Controls.Add(Me.nudSimboloFinal)
        Me.gbRange.Controls.Add(Me.nudSimboloInicial)
        Me.gbRange.Controls.Add(Me.pbCorFinal)
        Me.gbRange.Controls.Add(Me.pbCorInicial)
        Me.gbRange.Controls.Add(Me.Label5)
        Me.gbRange.Controls.Add(Me.Label4)
        Me.gbRange.Controls.Add(Me.nudRanges)
        Me.gbRange.Controls.Add(Me.cbOutlineRanges)
        Me.gbRange.Controls.Add(Me.Label7)
        Me.gbRange.Controls.Add(Me.Label6)
        Me.gbRange.Location = New System.Drawing.Point(332, 48)
        Me.gbRange.Name = "gbRange"
        Me.gbRange.Size = New System.Drawing.Size(208, 256)
        Me.gbRange.TabIndex = 3
        Me.gbRange.TabStop = False
        '
        'cbApplySize
        '
        Me.cbApplySize.Location = New System.Drawing.Point(8, 139)
        Me.cbApplySize.Name = "cbApplySize"
        Me.cbApplySize.Size = New System.Drawing.Size(16, 24)
        Me.cbApplySize.TabIndex = 27
        Me.cbApplySize.Visible = False
        '
        'cbApllyColorRange
        '
        Me.cbApllyColorRange.Location = New System.Drawing.Point(8, 98)
        Me.cbApllyColorRange.Name = "cbApllyColorRange"
        Me.cbApllyColorRange.Size = New System.Drawing.Size(16, 24)
        Me.cbApllyColorRange.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 180)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 16)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Classification"
        '
        'cbClassification
        '
        Me.cbClassification.Items.AddRange(New Object() {"Quantile", "Equal Value", "Custom"})
        Me.cbClassification.Location = New System.Drawing.Point(88, 213)
        Me.cbClassification.Name = "cbClassification"
        Me.cbClassification.Size = New System.Drawing.Size(112, 21)
        Me.cbClassification.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Dutch801 XBd BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(134, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "-->"
        Me.Label8.Visible = False
        '
        'nudSimboloFinal
        '
        Me.nudSimboloFinal.Location = New System.Drawing.Point(160, 141)
        Me.nudSimboloFinal.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSimboloFinal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimboloFinal.Name = "nudSimboloFinal"
        Me.nudSimboloFinal.Size = New System.Drawing.Size(40, 20)
        Me.nudSimboloFinal.TabIndex = 3
        Me.nudSimboloFinal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimboloFinal.Visible = False
        '
        'nudSimboloInicial
        '
        Me.nudSimboloInicial.Location = New System.Drawing.Point(88, 141)
        Me.nudSimboloInicial.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSimboloInicial.Name = "nudSimboloInicial"
        Me.nudSimboloInicial.Size = New System.Drawing.Size(40, 20)
        Me.nudSimboloInicial.TabIndex = 2
        Me.nudSimboloInicial.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimboloInicial.Visible = False
        '
        'pbCorFinal
        '
        Me.pbCorFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pbCorFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCorFinal.Location = New System.Drawing.Point(168, 102)
        Me.pbCorFinal.Name = "pbCorFinal"
        Me.pbCorFinal.Size = New System.Drawing.Size(32, 16)
        Me.pbCorFinal.TabIndex = 16
        Me.pbCorFinal.TabStop = False
        '
        'pbCorInicial
        '
        Me.pbCorInicial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.pbCorInicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCorInicial.Location = New System.Drawing.Point(96, 102)
        Me.pbCorInicial.Name = "pbCorInicial"
        Me.pbCorInicial.Size = New System.Drawing.Size(32, 16)
        Me.pbCorInicial.TabIndex = 15
        Me.pbCorInicial.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Color Ramp"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Ranges"
        '
        'nudRanges
        '
        Me.nudRanges.Location = New System.Drawing.Point(152, 63)
        Me.nudRanges.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudRanges.Name = "nudRanges"
        Me.nudRanges.Size = New System.Drawing.Size(48, 20)
        Me.nudRanges.TabIndex = 1
        Me.nudRanges.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'cbOutlineRanges
        '
        Me.cbOutlineRanges.Location = New System.Drawing.Point(8, 24)
        Me.cbOutlineRanges.Name = "cbOutlineRanges"
        Me.cbOutlineRanges.Size = New System.Drawing.Size(179, 24)
        Me.cbOutlineRanges.TabIndex = 0
        Me.cbOutlineRanges.Text = "Outline"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 16)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Symbol Size"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Dutch801 XBd BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(136, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "---->"
        '
        'gbDot
        '
        Me.gbDot.Controls.Add(Me.tbDotValue)
        Me.gbDot.Controls.Add(Me.Label10)
        Me.gbDot.Controls.Add(Me.pbDotColor)
        Me.gbDot.Controls.Add(Me.Label12)
        Me.gbDot.Controls.Add(Me.Label13)
        Me.gbDot.Controls.Add(Me.nudDotSize)
        Me.gbDot.Location = New System.Drawing.Point(332, 48)
        Me.gbDot.Name = "gbDot"
        Me.gbDot.Size = New System.Drawing.Size(208, 256)
        Me.gbDot.TabIndex = 4
        Me.gbDot.TabStop = False
        '
        'tbDotValue
        '
        Me.tbDotValue.Location = New System.Drawing.Point(96, 32)
        Me.tbDotValue.Name = "tbDotValue"
        Me.tbDotValue.Size = New System.Drawing.Size(104, 20)
        Me.tbDotValue.TabIndex = 0
        Me.tbDotValue.Text = "0"
        Me.tbDotValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Dot Value"
        '
        'pbDotColor
        '
        Me.pbDotColor.BackColor = System.Drawing.Color.Black
        Me.pbDotColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDotColor.Location = New System.Drawing.Point(168, 216)
        Me.pbDotColor.Name = "pbDotColor"
        Me.pbDotColor.Size = New System.Drawing.Size(32, 16)
        Me.pbDotColor.TabIndex = 16
        Me.pbDotColor.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Dot Color"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 16)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Dot Size"
        '
        'nudDotSize
        '
        Me.nudDotSize.Location = New System.Drawing.Point(152, 123)
        Me.nudDotSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudDotSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDotSize.Name = "nudDotSize"
        Me.nudDotSize.Size = New System.Drawing.Size(48, 20)
        Me.nudDotSize.TabIndex = 1
        Me.nudDotSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btRefresh
        '
        Me.btRefresh.Location = New System.Drawing.Point(10, 309)
        Me.btRefresh.Name = "btRefresh"
        Me.btRefresh.Size = New System.Drawing.Size(93, 23)
        Me.btRefresh.TabIndex = 1
        Me.btRefresh.Text = "Refresh Sample"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.MapText)
        Me.TabPage2.Controls.Add(Me.GroupBoxTexto)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(552, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Label"
        Me.TabPage2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Location = New System.Drawing.Point(111, 271)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 33)
        Me.Panel2.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(430, 31)
        Me.Label19.TabIndex = 0
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MapText
        '
        Me.MapText.ContainingControl = Me
        Me.MapText.Location = New System.Drawing.Point(8, 270)
        Me.MapText.Name = "MapText"
        Me.MapText.OcxState = CType(resources.GetObject("MapText.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MapText.Size = New System.Drawing.Size(96, 84)
        Me.MapText.TabIndex = 5
        '
        'GroupBoxTexto
        '
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox4)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox3)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox1)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox2)
        Me.GroupBoxTexto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxTexto.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxTexto.Name = "GroupBoxTexto"
        Me.GroupBoxTexto.Size = New System.Drawing.Size(535, 264)
        Me.GroupBoxTexto.TabIndex = 0
        Me.GroupBoxTexto.TabStop = False
        Me.GroupBoxTexto.Text = "Text"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBoxLabelPlacer)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Location = New System.Drawing.Point(280, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(248, 120)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        '
        'GroupBoxLabelPlacer
        '
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceOn)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceBelow)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceAbove)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.PictureBoxfeature)
        Me.GroupBoxLabelPlacer.Location = New System.Drawing.Point(88, 32)
        Me.GroupBoxLabelPlacer.Name = "GroupBoxLabelPlacer"
        Me.GroupBoxLabelPlacer.Size = New System.Drawing.Size(72, 72)
        Me.GroupBoxLabelPlacer.TabIndex = 5
        Me.GroupBoxLabelPlacer.TabStop = False
        '
        'CheckBoxPlaceOn
        '
        Me.CheckBoxPlaceOn.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxPlaceOn.BackColor = System.Drawing.Color.Blue
        Me.CheckBoxPlaceOn.Location = New System.Drawing.Point(48, 10)
        Me.CheckBoxPlaceOn.Name = "CheckBoxPlaceOn"
        Me.CheckBoxPlaceOn.Size = New System.Drawing.Size(16, 16)
        Me.CheckBoxPlaceOn.TabIndex = 1
        '
        'CheckBoxPlaceBelow
        '
        Me.CheckBoxPlaceBelow.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxPlaceBelow.BackColor = System.Drawing.Color.Blue
        Me.CheckBoxPlaceBelow.Location = New System.Drawing.Point(27, 50)
        Me.CheckBoxPlaceBelow.Name = "CheckBoxPlaceBelow"
        Me.CheckBoxPlaceBelow.Size = New System.Drawing.Size(16, 16)
        Me.CheckBoxPlaceBelow.TabIndex = 2
        '
        'CheckBoxPlaceAbove
        '
        Me.CheckBoxPlaceAbove.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxPlaceAbove.BackColor = System.Drawing.Color.Blue
        Me.CheckBoxPlaceAbove.Location = New System.Drawing.Point(27, 10)
        Me.CheckBoxPlaceAbove.Name = "CheckBoxPlaceAbove"
        Me.CheckBoxPlaceAbove.Size = New System.Drawing.Size(16, 16)
        Me.CheckBoxPlaceAbove.TabIndex = 0
        '
        'PictureBoxfeature
        '
        Me.PictureBoxfeature.BackColor = System.Drawing.Color.Olive
        Me.PictureBoxfeature.Location = New System.Drawing.Point(8, 30)
        Me.PictureBoxfeature.Name = "PictureBoxfeature"
        Me.PictureBoxfeature.Size = New System.Drawing.Size(56, 16)
        Me.PictureBoxfeature.TabIndex = 41
        Me.PictureBoxfeature.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(52, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 16)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Placer Priority"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxScaleDependent)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.nudSize)
        Me.GroupBox3.Location = New System.Drawing.Point(280, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 72)
        Me.GroupBox3.TabIndex = 47
        Me.GroupBox3.TabStop = False
        '
        'CheckBoxScaleDependent
        '
        Me.CheckBoxScaleDependent.Location = New System.Drawing.Point(8, 16)
        Me.CheckBoxScaleDependent.Name = "CheckBoxScaleDependent"
        Me.CheckBoxScaleDependent.Size = New System.Drawing.Size(232, 16)
        Me.CheckBoxScaleDependent.TabIndex = 7
        Me.CheckBoxScaleDependent.Text = "Scale Dependent"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 16)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Size "
        '
        'nudSize
        '
        Me.nudSize.DecimalPlaces = 6
        Me.nudSize.Increment = New Decimal(New Integer() {10, 0, 0, 196608})
        Me.nudSize.Location = New System.Drawing.Point(136, 43)
        Me.nudSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSize.Name = "nudSize"
        Me.nudSize.Size = New System.Drawing.Size(72, 20)
        Me.nudSize.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ComboBoxField)
        Me.GroupBox1.Controls.Add(Me.CheckBoxDisplay)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 48)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Change Field"
        '
        'ComboBoxField
        '
        Me.ComboBoxField.Location = New System.Drawing.Point(112, 16)
        Me.ComboBoxField.Name = "ComboBoxField"
        Me.ComboBoxField.Size = New System.Drawing.Size(152, 21)
        Me.ComboBoxField.TabIndex = 0
        '
        'CheckBoxDisplay
        '
        Me.CheckBoxDisplay.Location = New System.Drawing.Point(400, 18)
        Me.CheckBoxDisplay.Name = "CheckBoxDisplay"
        Me.CheckBoxDisplay.Size = New System.Drawing.Size(112, 16)
        Me.CheckBoxDisplay.TabIndex = 9
        Me.CheckBoxDisplay.Text = "Display"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxAllow)
        Me.GroupBox2.Controls.Add(Me.CheckBoxMask)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.ButtonMask)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 192)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxAllow
        '
        Me.CheckBoxAllow.Location = New System.Drawing.Point(8, 69)
        Me.CheckBoxAllow.Name = "CheckBoxAllow"
        Me.CheckBoxAllow.Size = New System.Drawing.Size(240, 16)
        Me.CheckBoxAllow.TabIndex = 2
        Me.CheckBoxAllow.Text = "Allow Duplicates"
        '
        'CheckBoxMask
        '
        Me.CheckBoxMask.Location = New System.Drawing.Point(8, 114)
        Me.CheckBoxMask.Name = "CheckBoxMask"
        Me.CheckBoxMask.Size = New System.Drawing.Size(240, 16)
        Me.CheckBoxMask.TabIndex = 3
        Me.CheckBoxMask.Text = "Mask Label"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 159)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Mask Color"
        '
        'ButtonMask
        '
        Me.ButtonMask.BackColor = System.Drawing.Color.LightGray
        Me.ButtonMask.ForeColor = System.Drawing.Color.Black
        Me.ButtonMask.Location = New System.Drawing.Point(216, 155)
        Me.ButtonMask.Name = "ButtonMask"
        Me.ButtonMask.Size = New System.Drawing.Size(32, 24)
        Me.ButtonMask.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Font : "
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(152, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 24)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Change Style"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btApply)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Location = New System.Drawing.Point(312, 392)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 22)
        Me.Panel1.TabIndex = 6
        Me.Panel1.TabStop = True
        '
        'btApply
        '
        Me.btApply.Location = New System.Drawing.Point(80, 0)
        Me.btApply.Name = "btApply"
        Me.btApply.Size = New System.Drawing.Size(72, 22)
        Me.btApply.TabIndex = 1
        Me.btApply.Text = "Apply"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(160, 0)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 2
        Me.btCancel.Text = "Cancel"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(0, 0)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        '
        'LabelCaption
        '
        Me.LabelCaption.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCaption.Location = New System.Drawing.Point(115, 332)
        Me.LabelCaption.Name = "LabelCaption"
        Me.LabelCaption.Size = New System.Drawing.Size(429, 40)
        Me.LabelCaption.TabIndex = 23
        Me.LabelCaption.Text = "bjbhjk"
        Me.LabelCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.Font = New System.Drawing.Font("Arial", 20.25!)
        Me.FontDialog1.ShowColor = True
        '
        'il
        '
        Me.il.ImageSize = New System.Drawing.Size(16, 16)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmStiloTematico
        '
        Me.AcceptButton = Me.btOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(559, 424)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelCaption)
        Me.Controls.Add(Me.Graphic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStiloTematico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thematic Properties"
        Me.Graphic.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbRange.ResumeLayout(False)
        CType(Me.nudSimboloFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSimboloInicial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDot.ResumeLayout(False)
        CType(Me.nudDotSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.MapText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTexto.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBoxLabelPlacer.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
