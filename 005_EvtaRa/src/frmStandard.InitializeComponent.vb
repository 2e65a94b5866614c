Option Strict Off
Option Explicit On 

Partial Public Class frmStandard
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStandard))
        Me.cd = New System.Windows.Forms.ColorDialog
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpMap = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtRefreshCount = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.picBackMap = New System.Windows.Forms.PictureBox
        Me.btMapToScale = New System.Windows.Forms.Button
        Me.btInvert = New System.Windows.Forms.Button
        Me.btScaleToMap = New System.Windows.Forms.Button
        Me.picBackScale = New System.Windows.Forms.PictureBox
        Me.cbESC = New System.Windows.Forms.ComboBox
        Me.cbScroll = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbDisplayScale = New System.Windows.Forms.CheckBox
        Me.tpAnn = New System.Windows.Forms.TabPage
        Me.tcAnn = New System.Windows.Forms.TabControl
        Me.tpRectangle = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.cbOutline = New System.Windows.Forms.CheckBox
        Me.nudWeightArea = New System.Windows.Forms.NumericUpDown
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBoxcolorarea = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.PanelSampleFill = New System.Windows.Forms.Panel
        Me.PictureBoxSampleFill = New System.Windows.Forms.PictureBox
        Me.Buttondownfill = New System.Windows.Forms.Button
        Me.Buttonfillstyle = New System.Windows.Forms.Button
        Me.PictureBoxcolorfill = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panelfillstyle = New System.Windows.Forms.Panel
        Me.Panelfs7 = New System.Windows.Forms.Panel
        Me.PictureBoxfs7 = New System.Windows.Forms.PictureBox
        Me.Panelfs6 = New System.Windows.Forms.Panel
        Me.PictureBoxfs6 = New System.Windows.Forms.PictureBox
        Me.Panelfs5 = New System.Windows.Forms.Panel
        Me.PictureBoxfs5 = New System.Windows.Forms.PictureBox
        Me.Panelfs3 = New System.Windows.Forms.Panel
        Me.PictureBoxfs3 = New System.Windows.Forms.PictureBox
        Me.Panelfs1 = New System.Windows.Forms.Panel
        Me.PictureBoxfs1 = New System.Windows.Forms.PictureBox
        Me.Panelfs2 = New System.Windows.Forms.Panel
        Me.PictureBoxfs2 = New System.Windows.Forms.PictureBox
        Me.Panelfs4 = New System.Windows.Forms.Panel
        Me.PictureBoxfs4 = New System.Windows.Forms.PictureBox
        Me.Panelfs8 = New System.Windows.Forms.Panel
        Me.PictureBoxfs8 = New System.Windows.Forms.PictureBox
        Me.tpElipse = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.tpLine = New System.Windows.Forms.TabPage
        Me.gbLine = New System.Windows.Forms.GroupBox
        Me.PanelStyle = New System.Windows.Forms.Panel
        Me.Panelln5 = New System.Windows.Forms.Panel
        Me.PictureBoxlt5 = New System.Windows.Forms.PictureBox
        Me.Panelln4 = New System.Windows.Forms.Panel
        Me.PictureBoxlt4 = New System.Windows.Forms.PictureBox
        Me.Panelln3 = New System.Windows.Forms.Panel
        Me.PictureBoxlt3 = New System.Windows.Forms.PictureBox
        Me.Panelln1 = New System.Windows.Forms.Panel
        Me.PictureBoxlt1 = New System.Windows.Forms.PictureBox
        Me.Panelln2 = New System.Windows.Forms.Panel
        Me.PictureBoxlt2 = New System.Windows.Forms.PictureBox
        Me.nudWeight = New System.Windows.Forms.NumericUpDown
        Me.PictureBoxcolorline = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ButtonStyle = New System.Windows.Forms.Button
        Me.Buttondownstyle = New System.Windows.Forms.Button
        Me.tpSpecial = New System.Windows.Forms.TabPage
        Me.gb2 = New System.Windows.Forms.GroupBox
        Me.rtbTheme = New System.Windows.Forms.RichTextBox
        Me.btThemeFonte = New System.Windows.Forms.Button
        Me.gb1 = New System.Windows.Forms.GroupBox
        Me.rtbClick = New System.Windows.Forms.RichTextBox
        Me.btFonteClick = New System.Windows.Forms.Button
        Me.tpText = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.tpTextPoint = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.tpMeasure = New System.Windows.Forms.TabPage
        Me.tpRadius = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.tpScale = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btFont = New System.Windows.Forms.Button
        Me.picBackColor = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtBarWidth = New System.Windows.Forms.TextBox
        Me.txtMinTicSpace = New System.Windows.Forms.TextBox
        Me.cbBorderStyle = New System.Windows.Forms.ComboBox
        Me.cbAdjust = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cbScaleUnits = New System.Windows.Forms.ComboBox
        Me.cbScreenUnits = New System.Windows.Forms.ComboBox
        Me.cbMapaUnits = New System.Windows.Forms.ComboBox
        Me.tpThemes = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.fd = New System.Windows.Forms.FontDialog
        Me.btOk = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.tc.SuspendLayout()
        Me.tpMap.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpAnn.SuspendLayout()
        Me.tcAnn.SuspendLayout()
        Me.tpRectangle.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.PanelSampleFill.SuspendLayout()
        Me.Panelfillstyle.SuspendLayout()
        Me.Panelfs7.SuspendLayout()
        Me.Panelfs6.SuspendLayout()
        Me.Panelfs5.SuspendLayout()
        Me.Panelfs3.SuspendLayout()
        Me.Panelfs1.SuspendLayout()
        Me.Panelfs2.SuspendLayout()
        Me.Panelfs4.SuspendLayout()
        Me.Panelfs8.SuspendLayout()
        Me.tpElipse.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.tpLine.SuspendLayout()
        Me.gbLine.SuspendLayout()
        Me.PanelStyle.SuspendLayout()
        Me.Panelln5.SuspendLayout()
        Me.Panelln4.SuspendLayout()
        Me.Panelln3.SuspendLayout()
        Me.Panelln1.SuspendLayout()
        Me.Panelln2.SuspendLayout()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSpecial.SuspendLayout()
        Me.gb2.SuspendLayout()
        Me.gb1.SuspendLayout()
        Me.tpText.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.tpTextPoint.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.tpRadius.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.tpScale.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpThemes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpMap)
        Me.tc.Controls.Add(Me.tpAnn)
        Me.tc.Controls.Add(Me.tpScale)
        Me.tc.Controls.Add(Me.tpThemes)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(434, 272)
        Me.tc.TabIndex = 2
        '
        'tpMap
        '
        Me.tpMap.Controls.Add(Me.GroupBox3)
        Me.tpMap.Controls.Add(Me.GroupBox2)
        Me.tpMap.Location = New System.Drawing.Point(4, 22)
        Me.tpMap.Name = "tpMap"
        Me.tpMap.Size = New System.Drawing.Size(426, 246)
        Me.tpMap.TabIndex = 2
        Me.tpMap.Text = "Map"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtRefreshCount)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.cbESC)
        Me.GroupBox3.Controls.Add(Me.cbScroll)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(416, 160)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'txtRefreshCount
        '
        Me.txtRefreshCount.Location = New System.Drawing.Point(240, 80)
        Me.txtRefreshCount.Name = "txtRefreshCount"
        Me.txtRefreshCount.Size = New System.Drawing.Size(80, 20)
        Me.txtRefreshCount.TabIndex = 12
        Me.txtRefreshCount.Text = "1000"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.picBackMap)
        Me.GroupBox1.Controls.Add(Me.btMapToScale)
        Me.GroupBox1.Controls.Add(Me.btInvert)
        Me.GroupBox1.Controls.Add(Me.btScaleToMap)
        Me.GroupBox1.Controls.Add(Me.picBackScale)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 144)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Background Color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Map"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(152, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Scale"
        '
        'picBackMap
        '
        Me.picBackMap.BackColor = System.Drawing.Color.Blue
        Me.picBackMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackMap.Image = CType(resources.GetObject("picBackMap.Image"), System.Drawing.Image)
        Me.picBackMap.Location = New System.Drawing.Point(8, 32)
        Me.picBackMap.Name = "picBackMap"
        Me.picBackMap.Size = New System.Drawing.Size(80, 56)
        Me.picBackMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBackMap.TabIndex = 0
        Me.picBackMap.TabStop = False
        '
        'btMapToScale
        '
        Me.btMapToScale.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btMapToScale.Location = New System.Drawing.Point(104, 40)
        Me.btMapToScale.Name = "btMapToScale"
        Me.btMapToScale.Size = New System.Drawing.Size(32, 16)
        Me.btMapToScale.TabIndex = 0
        Me.btMapToScale.Text = "--->"
        '
        'btInvert
        '
        Me.btInvert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btInvert.Location = New System.Drawing.Point(104, 56)
        Me.btInvert.Name = "btInvert"
        Me.btInvert.Size = New System.Drawing.Size(32, 16)
        Me.btInvert.TabIndex = 1
        Me.btInvert.Text = "<--->"
        '
        'btScaleToMap
        '
        Me.btScaleToMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btScaleToMap.Location = New System.Drawing.Point(104, 72)
        Me.btScaleToMap.Name = "btScaleToMap"
        Me.btScaleToMap.Size = New System.Drawing.Size(32, 16)
        Me.btScaleToMap.TabIndex = 2
        Me.btScaleToMap.Text = "<---"
        '
        'picBackScale
        '
        Me.picBackScale.BackColor = System.Drawing.SystemColors.GrayText
        Me.picBackScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackScale.Image = CType(resources.GetObject("picBackScale.Image"), System.Drawing.Image)
        Me.picBackScale.Location = New System.Drawing.Point(152, 56)
        Me.picBackScale.Name = "picBackScale"
        Me.picBackScale.Size = New System.Drawing.Size(32, 16)
        Me.picBackScale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBackScale.TabIndex = 0
        Me.picBackScale.TabStop = False
        '
        'cbESC
        '
        Me.cbESC.Items.AddRange(New Object() {"None", "Cancel Map", "Cancel Layer"})
        Me.cbESC.Location = New System.Drawing.Point(232, 16)
        Me.cbESC.Name = "cbESC"
        Me.cbESC.Size = New System.Drawing.Size(104, 21)
        Me.cbESC.TabIndex = 2
        Me.cbESC.Text = "Cancel Map"
        '
        'cbScroll
        '
        Me.cbScroll.Location = New System.Drawing.Point(240, 48)
        Me.cbScroll.Name = "cbScroll"
        Me.cbScroll.Size = New System.Drawing.Size(88, 24)
        Me.cbScroll.TabIndex = 3
        Me.cbScroll.Text = "Scrollbars"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbDisplayScale)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 40)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'cbDisplayScale
        '
        Me.cbDisplayScale.Location = New System.Drawing.Point(8, 16)
        Me.cbDisplayScale.Name = "cbDisplayScale"
        Me.cbDisplayScale.Size = New System.Drawing.Size(280, 16)
        Me.cbDisplayScale.TabIndex = 7
        Me.cbDisplayScale.Text = "Display Scale"
        '
        'tpAnn
        '
        Me.tpAnn.Controls.Add(Me.tcAnn)
        Me.tpAnn.Location = New System.Drawing.Point(4, 22)
        Me.tpAnn.Name = "tpAnn"
        Me.tpAnn.Size = New System.Drawing.Size(426, 246)
        Me.tpAnn.TabIndex = 0
        Me.tpAnn.Text = "Annotations"
        '
        'tcAnn
        '
        Me.tcAnn.Controls.Add(Me.tpRectangle)
        Me.tcAnn.Controls.Add(Me.tpElipse)
        Me.tcAnn.Controls.Add(Me.tpLine)
        Me.tcAnn.Controls.Add(Me.tpSpecial)
        Me.tcAnn.Controls.Add(Me.tpText)
        Me.tcAnn.Controls.Add(Me.tpTextPoint)
        Me.tcAnn.Controls.Add(Me.tpMeasure)
        Me.tcAnn.Controls.Add(Me.tpRadius)
        Me.tcAnn.Location = New System.Drawing.Point(8, 8)
        Me.tcAnn.Name = "tcAnn"
        Me.tcAnn.SelectedIndex = 0
        Me.tcAnn.Size = New System.Drawing.Size(408, 208)
        Me.tcAnn.TabIndex = 4
        '
        'tpRectangle
        '
        Me.tpRectangle.Controls.Add(Me.GroupBox10)
        Me.tpRectangle.Controls.Add(Me.GroupBox9)
        Me.tpRectangle.Location = New System.Drawing.Point(4, 22)
        Me.tpRectangle.Name = "tpRectangle"
        Me.tpRectangle.Size = New System.Drawing.Size(400, 182)
        Me.tpRectangle.TabIndex = 0
        Me.tpRectangle.Text = "Rectangle"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cbOutline)
        Me.GroupBox10.Controls.Add(Me.nudWeightArea)
        Me.GroupBox10.Controls.Add(Me.PictureBox3)
        Me.GroupBox10.Controls.Add(Me.PictureBoxcolorarea)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(184, 152)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Boundaries"
        '
        'cbOutline
        '
        Me.cbOutline.Location = New System.Drawing.Point(8, 20)
        Me.cbOutline.Name = "cbOutline"
        Me.cbOutline.Size = New System.Drawing.Size(168, 24)
        Me.cbOutline.TabIndex = 1
        Me.cbOutline.Text = "Outline"
        '
        'nudWeightArea
        '
        Me.nudWeightArea.Location = New System.Drawing.Point(80, 94)
        Me.nudWeightArea.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudWeightArea.Name = "nudWeightArea"
        Me.nudWeightArea.Size = New System.Drawing.Size(48, 20)
        Me.nudWeightArea.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(80, 60)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PictureBoxcolorarea
        '
        Me.PictureBoxcolorarea.BackColor = System.Drawing.Color.White
        Me.PictureBoxcolorarea.Location = New System.Drawing.Point(78, 58)
        Me.PictureBoxcolorarea.Name = "PictureBoxcolorarea"
        Me.PictureBoxcolorarea.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorarea.TabIndex = 3
        Me.PictureBoxcolorarea.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Weight"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Color"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.PanelSampleFill)
        Me.GroupBox9.Controls.Add(Me.Buttondownfill)
        Me.GroupBox9.Controls.Add(Me.Buttonfillstyle)
        Me.GroupBox9.Controls.Add(Me.PictureBoxcolorfill)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.Panelfillstyle)
        Me.GroupBox9.Location = New System.Drawing.Point(200, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(192, 152)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Fill"
        '
        'PanelSampleFill
        '
        Me.PanelSampleFill.Controls.Add(Me.PictureBoxSampleFill)
        Me.PanelSampleFill.Location = New System.Drawing.Point(78, 62)
        Me.PanelSampleFill.Name = "PanelSampleFill"
        Me.PanelSampleFill.Size = New System.Drawing.Size(32, 24)
        Me.PanelSampleFill.TabIndex = 16
        '
        'PictureBoxSampleFill
        '
        Me.PictureBoxSampleFill.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxSampleFill.Image = CType(resources.GetObject("PictureBoxSampleFill.Image"), System.Drawing.Image)
        Me.PictureBoxSampleFill.Location = New System.Drawing.Point(0, -4)
        Me.PictureBoxSampleFill.Name = "PictureBoxSampleFill"
        Me.PictureBoxSampleFill.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxSampleFill.TabIndex = 1
        Me.PictureBoxSampleFill.TabStop = False
        '
        'Buttondownfill
        '
        Me.Buttondownfill.Image = CType(resources.GetObject("Buttondownfill.Image"), System.Drawing.Image)
        Me.Buttondownfill.Location = New System.Drawing.Point(112, 60)
        Me.Buttondownfill.Name = "Buttondownfill"
        Me.Buttondownfill.Size = New System.Drawing.Size(16, 27)
        Me.Buttondownfill.TabIndex = 12
        '
        'Buttonfillstyle
        '
        Me.Buttonfillstyle.ImageIndex = 9
        Me.Buttonfillstyle.Location = New System.Drawing.Point(77, 60)
        Me.Buttonfillstyle.Name = "Buttonfillstyle"
        Me.Buttonfillstyle.Size = New System.Drawing.Size(34, 27)
        Me.Buttonfillstyle.TabIndex = 11
        '
        'PictureBoxcolorfill
        '
        Me.PictureBoxcolorfill.BackColor = System.Drawing.Color.Black
        Me.PictureBoxcolorfill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxcolorfill.Location = New System.Drawing.Point(80, 18)
        Me.PictureBoxcolorfill.Name = "PictureBoxcolorfill"
        Me.PictureBoxcolorfill.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorfill.TabIndex = 4
        Me.PictureBoxcolorfill.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Style"
        '
        'Panelfillstyle
        '
        Me.Panelfillstyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelfillstyle.Controls.Add(Me.Panelfs7)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs6)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs5)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs3)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs1)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs2)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs4)
        Me.Panelfillstyle.Controls.Add(Me.Panelfs8)
        Me.Panelfillstyle.Location = New System.Drawing.Point(22, 88)
        Me.Panelfillstyle.Name = "Panelfillstyle"
        Me.Panelfillstyle.Size = New System.Drawing.Size(144, 55)
        Me.Panelfillstyle.TabIndex = 15
        Me.Panelfillstyle.Visible = False
        '
        'Panelfs7
        '
        Me.Panelfs7.Controls.Add(Me.PictureBoxfs7)
        Me.Panelfs7.Location = New System.Drawing.Point(73, 28)
        Me.Panelfs7.Name = "Panelfs7"
        Me.Panelfs7.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs7.TabIndex = 6
        '
        'PictureBoxfs7
        '
        Me.PictureBoxfs7.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs7.Image = CType(resources.GetObject("PictureBoxfs7.Image"), System.Drawing.Image)
        Me.PictureBoxfs7.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs7.Name = "PictureBoxfs7"
        Me.PictureBoxfs7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs7.TabIndex = 1
        Me.PictureBoxfs7.TabStop = False
        '
        'Panelfs6
        '
        Me.Panelfs6.Controls.Add(Me.PictureBoxfs6)
        Me.Panelfs6.Location = New System.Drawing.Point(39, 28)
        Me.Panelfs6.Name = "Panelfs6"
        Me.Panelfs6.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs6.TabIndex = 5
        '
        'PictureBoxfs6
        '
        Me.PictureBoxfs6.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs6.Image = CType(resources.GetObject("PictureBoxfs6.Image"), System.Drawing.Image)
        Me.PictureBoxfs6.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs6.Name = "PictureBoxfs6"
        Me.PictureBoxfs6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs6.TabIndex = 1
        Me.PictureBoxfs6.TabStop = False
        '
        'Panelfs5
        '
        Me.Panelfs5.Controls.Add(Me.PictureBoxfs5)
        Me.Panelfs5.Location = New System.Drawing.Point(4, 28)
        Me.Panelfs5.Name = "Panelfs5"
        Me.Panelfs5.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs5.TabIndex = 4
        '
        'PictureBoxfs5
        '
        Me.PictureBoxfs5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs5.Image = CType(resources.GetObject("PictureBoxfs5.Image"), System.Drawing.Image)
        Me.PictureBoxfs5.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs5.Name = "PictureBoxfs5"
        Me.PictureBoxfs5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs5.TabIndex = 1
        Me.PictureBoxfs5.TabStop = False
        '
        'Panelfs3
        '
        Me.Panelfs3.Controls.Add(Me.PictureBoxfs3)
        Me.Panelfs3.Location = New System.Drawing.Point(73, 4)
        Me.Panelfs3.Name = "Panelfs3"
        Me.Panelfs3.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs3.TabIndex = 2
        '
        'PictureBoxfs3
        '
        Me.PictureBoxfs3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs3.Image = CType(resources.GetObject("PictureBoxfs3.Image"), System.Drawing.Image)
        Me.PictureBoxfs3.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs3.Name = "PictureBoxfs3"
        Me.PictureBoxfs3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs3.TabIndex = 1
        Me.PictureBoxfs3.TabStop = False
        '
        'Panelfs1
        '
        Me.Panelfs1.Controls.Add(Me.PictureBoxfs1)
        Me.Panelfs1.Location = New System.Drawing.Point(4, 4)
        Me.Panelfs1.Name = "Panelfs1"
        Me.Panelfs1.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs1.TabIndex = 0
        '
        'PictureBoxfs1
        '
        Me.PictureBoxfs1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs1.Image = CType(resources.GetObject("PictureBoxfs1.Image"), System.Drawing.Image)
        Me.PictureBoxfs1.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs1.Name = "PictureBoxfs1"
        Me.PictureBoxfs1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs1.TabIndex = 0
        Me.PictureBoxfs1.TabStop = False
        '
        'Panelfs2
        '
        Me.Panelfs2.Controls.Add(Me.PictureBoxfs2)
        Me.Panelfs2.Location = New System.Drawing.Point(39, 4)
        Me.Panelfs2.Name = "Panelfs2"
        Me.Panelfs2.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs2.TabIndex = 1
        '
        'PictureBoxfs2
        '
        Me.PictureBoxfs2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs2.Image = CType(resources.GetObject("PictureBoxfs2.Image"), System.Drawing.Image)
        Me.PictureBoxfs2.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs2.Name = "PictureBoxfs2"
        Me.PictureBoxfs2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs2.TabIndex = 1
        Me.PictureBoxfs2.TabStop = False
        '
        'Panelfs4
        '
        Me.Panelfs4.Controls.Add(Me.PictureBoxfs4)
        Me.Panelfs4.Location = New System.Drawing.Point(108, 4)
        Me.Panelfs4.Name = "Panelfs4"
        Me.Panelfs4.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs4.TabIndex = 3
        '
        'PictureBoxfs4
        '
        Me.PictureBoxfs4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs4.Image = CType(resources.GetObject("PictureBoxfs4.Image"), System.Drawing.Image)
        Me.PictureBoxfs4.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs4.Name = "PictureBoxfs4"
        Me.PictureBoxfs4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs4.TabIndex = 1
        Me.PictureBoxfs4.TabStop = False
        '
        'Panelfs8
        '
        Me.Panelfs8.Controls.Add(Me.PictureBoxfs8)
        Me.Panelfs8.Location = New System.Drawing.Point(108, 28)
        Me.Panelfs8.Name = "Panelfs8"
        Me.Panelfs8.Size = New System.Drawing.Size(32, 24)
        Me.Panelfs8.TabIndex = 7
        '
        'PictureBoxfs8
        '
        Me.PictureBoxfs8.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxfs8.Image = CType(resources.GetObject("PictureBoxfs8.Image"), System.Drawing.Image)
        Me.PictureBoxfs8.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxfs8.Name = "PictureBoxfs8"
        Me.PictureBoxfs8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxfs8.TabIndex = 1
        Me.PictureBoxfs8.TabStop = False
        '
        'tpElipse
        '
        Me.tpElipse.Controls.Add(Me.GroupBox11)
        Me.tpElipse.Controls.Add(Me.GroupBox12)
        Me.tpElipse.Location = New System.Drawing.Point(4, 22)
        Me.tpElipse.Name = "tpElipse"
        Me.tpElipse.Size = New System.Drawing.Size(400, 182)
        Me.tpElipse.TabIndex = 1
        Me.tpElipse.Text = "Elipse"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CheckBox1)
        Me.GroupBox11.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox11.Controls.Add(Me.PictureBox4)
        Me.GroupBox11.Controls.Add(Me.PictureBox5)
        Me.GroupBox11.Controls.Add(Me.Label3)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(184, 152)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Boundaries"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(168, 24)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Outline"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(80, 94)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 2
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(80, 60)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox4.TabIndex = 13
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Location = New System.Drawing.Point(78, 58)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox5.TabIndex = 3
        Me.PictureBox5.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Weight"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Color"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel1)
        Me.GroupBox12.Controls.Add(Me.Button1)
        Me.GroupBox12.Controls.Add(Me.Button2)
        Me.GroupBox12.Controls.Add(Me.PictureBox7)
        Me.GroupBox12.Controls.Add(Me.Label9)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.Panel2)
        Me.GroupBox12.Location = New System.Drawing.Point(200, 15)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(192, 152)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Fill"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Location = New System.Drawing.Point(78, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 24)
        Me.Panel1.TabIndex = 16
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(0, -4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(112, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(16, 27)
        Me.Button1.TabIndex = 12
        '
        'Button2
        '
        Me.Button2.ImageIndex = 9
        Me.Button2.Location = New System.Drawing.Point(77, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(34, 27)
        Me.Button2.TabIndex = 11
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Location = New System.Drawing.Point(80, 18)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox7.TabIndex = 4
        Me.PictureBox7.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Color"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Style"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Location = New System.Drawing.Point(22, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(144, 55)
        Me.Panel2.TabIndex = 15
        Me.Panel2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox8)
        Me.Panel3.Location = New System.Drawing.Point(73, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(32, 24)
        Me.Panel3.TabIndex = 6
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.TabIndex = 1
        Me.PictureBox8.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.PictureBox9)
        Me.Panel4.Location = New System.Drawing.Point(39, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(32, 24)
        Me.Panel4.TabIndex = 5
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PictureBox10)
        Me.Panel5.Location = New System.Drawing.Point(4, 28)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(32, 24)
        Me.Panel5.TabIndex = 4
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PictureBox11)
        Me.Panel6.Location = New System.Drawing.Point(73, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(32, 24)
        Me.Panel6.TabIndex = 2
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.PictureBox12)
        Me.Panel7.Location = New System.Drawing.Point(4, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(32, 24)
        Me.Panel7.TabIndex = 0
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.TabIndex = 0
        Me.PictureBox12.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.PictureBox13)
        Me.Panel8.Location = New System.Drawing.Point(39, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(32, 24)
        Me.Panel8.TabIndex = 1
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.TabIndex = 1
        Me.PictureBox13.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.PictureBox14)
        Me.Panel9.Location = New System.Drawing.Point(108, 4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(32, 24)
        Me.Panel9.TabIndex = 3
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.PictureBox15)
        Me.Panel10.Location = New System.Drawing.Point(108, 28)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(32, 24)
        Me.Panel10.TabIndex = 7
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox15.TabIndex = 1
        Me.PictureBox15.TabStop = False
        '
        'tpLine
        '
        Me.tpLine.Controls.Add(Me.gbLine)
        Me.tpLine.Location = New System.Drawing.Point(4, 22)
        Me.tpLine.Name = "tpLine"
        Me.tpLine.Size = New System.Drawing.Size(400, 182)
        Me.tpLine.TabIndex = 2
        Me.tpLine.Text = "Line"
        '
        'gbLine
        '
        Me.gbLine.Controls.Add(Me.PanelStyle)
        Me.gbLine.Controls.Add(Me.nudWeight)
        Me.gbLine.Controls.Add(Me.PictureBoxcolorline)
        Me.gbLine.Controls.Add(Me.PictureBox28)
        Me.gbLine.Controls.Add(Me.Label15)
        Me.gbLine.Controls.Add(Me.Label16)
        Me.gbLine.Controls.Add(Me.Label17)
        Me.gbLine.Controls.Add(Me.ButtonStyle)
        Me.gbLine.Controls.Add(Me.Buttondownstyle)
        Me.gbLine.Location = New System.Drawing.Point(96, 8)
        Me.gbLine.Name = "gbLine"
        Me.gbLine.Size = New System.Drawing.Size(210, 168)
        Me.gbLine.TabIndex = 19
        Me.gbLine.TabStop = False
        Me.gbLine.Text = "Line"
        '
        'PanelStyle
        '
        Me.PanelStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStyle.Controls.Add(Me.Panelln5)
        Me.PanelStyle.Controls.Add(Me.Panelln4)
        Me.PanelStyle.Controls.Add(Me.Panelln3)
        Me.PanelStyle.Controls.Add(Me.Panelln1)
        Me.PanelStyle.Controls.Add(Me.Panelln2)
        Me.PanelStyle.Location = New System.Drawing.Point(89, 44)
        Me.PanelStyle.Name = "PanelStyle"
        Me.PanelStyle.Size = New System.Drawing.Size(82, 88)
        Me.PanelStyle.TabIndex = 14
        Me.PanelStyle.Visible = False
        '
        'Panelln5
        '
        Me.Panelln5.Controls.Add(Me.PictureBoxlt5)
        Me.Panelln5.Location = New System.Drawing.Point(2, 69)
        Me.Panelln5.Name = "Panelln5"
        Me.Panelln5.Size = New System.Drawing.Size(76, 16)
        Me.Panelln5.TabIndex = 4
        '
        'PictureBoxlt5
        '
        Me.PictureBoxlt5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxlt5.Image = CType(resources.GetObject("PictureBoxlt5.Image"), System.Drawing.Image)
        Me.PictureBoxlt5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxlt5.Name = "PictureBoxlt5"
        Me.PictureBoxlt5.Size = New System.Drawing.Size(76, 16)
        Me.PictureBoxlt5.TabIndex = 1
        Me.PictureBoxlt5.TabStop = False
        '
        'Panelln4
        '
        Me.Panelln4.Controls.Add(Me.PictureBoxlt4)
        Me.Panelln4.Location = New System.Drawing.Point(2, 52)
        Me.Panelln4.Name = "Panelln4"
        Me.Panelln4.Size = New System.Drawing.Size(76, 16)
        Me.Panelln4.TabIndex = 3
        '
        'PictureBoxlt4
        '
        Me.PictureBoxlt4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxlt4.Image = CType(resources.GetObject("PictureBoxlt4.Image"), System.Drawing.Image)
        Me.PictureBoxlt4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxlt4.Name = "PictureBoxlt4"
        Me.PictureBoxlt4.Size = New System.Drawing.Size(76, 16)
        Me.PictureBoxlt4.TabIndex = 1
        Me.PictureBoxlt4.TabStop = False
        '
        'Panelln3
        '
        Me.Panelln3.Controls.Add(Me.PictureBoxlt3)
        Me.Panelln3.Location = New System.Drawing.Point(2, 35)
        Me.Panelln3.Name = "Panelln3"
        Me.Panelln3.Size = New System.Drawing.Size(76, 16)
        Me.Panelln3.TabIndex = 2
        '
        'PictureBoxlt3
        '
        Me.PictureBoxlt3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxlt3.Image = CType(resources.GetObject("PictureBoxlt3.Image"), System.Drawing.Image)
        Me.PictureBoxlt3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxlt3.Name = "PictureBoxlt3"
        Me.PictureBoxlt3.Size = New System.Drawing.Size(76, 16)
        Me.PictureBoxlt3.TabIndex = 1
        Me.PictureBoxlt3.TabStop = False
        '
        'Panelln1
        '
        Me.Panelln1.Controls.Add(Me.PictureBoxlt1)
        Me.Panelln1.Location = New System.Drawing.Point(2, 1)
        Me.Panelln1.Name = "Panelln1"
        Me.Panelln1.Size = New System.Drawing.Size(78, 16)
        Me.Panelln1.TabIndex = 0
        '
        'PictureBoxlt1
        '
        Me.PictureBoxlt1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxlt1.Image = CType(resources.GetObject("PictureBoxlt1.Image"), System.Drawing.Image)
        Me.PictureBoxlt1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxlt1.Name = "PictureBoxlt1"
        Me.PictureBoxlt1.Size = New System.Drawing.Size(76, 16)
        Me.PictureBoxlt1.TabIndex = 0
        Me.PictureBoxlt1.TabStop = False
        '
        'Panelln2
        '
        Me.Panelln2.Controls.Add(Me.PictureBoxlt2)
        Me.Panelln2.Location = New System.Drawing.Point(2, 18)
        Me.Panelln2.Name = "Panelln2"
        Me.Panelln2.Size = New System.Drawing.Size(76, 16)
        Me.Panelln2.TabIndex = 1
        '
        'PictureBoxlt2
        '
        Me.PictureBoxlt2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxlt2.Image = CType(resources.GetObject("PictureBoxlt2.Image"), System.Drawing.Image)
        Me.PictureBoxlt2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxlt2.Name = "PictureBoxlt2"
        Me.PictureBoxlt2.Size = New System.Drawing.Size(76, 16)
        Me.PictureBoxlt2.TabIndex = 1
        Me.PictureBoxlt2.TabStop = False
        '
        'nudWeight
        '
        Me.nudWeight.Location = New System.Drawing.Point(106, 141)
        Me.nudWeight.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Size = New System.Drawing.Size(48, 20)
        Me.nudWeight.TabIndex = 2
        '
        'PictureBoxcolorline
        '
        Me.PictureBoxcolorline.BackColor = System.Drawing.Color.Black
        Me.PictureBoxcolorline.Location = New System.Drawing.Point(106, 93)
        Me.PictureBoxcolorline.Name = "PictureBoxcolorline"
        Me.PictureBoxcolorline.Size = New System.Drawing.Size(48, 2)
        Me.PictureBoxcolorline.TabIndex = 9
        Me.PictureBoxcolorline.TabStop = False
        '
        'PictureBox28
        '
        Me.PictureBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox28.Location = New System.Drawing.Point(106, 82)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox28.TabIndex = 14
        Me.PictureBox28.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Color"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 16)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Weight"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 16)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Line Style"
        '
        'ButtonStyle
        '
        Me.ButtonStyle.ImageIndex = 4
        Me.ButtonStyle.Location = New System.Drawing.Point(92, 29)
        Me.ButtonStyle.Name = "ButtonStyle"
        Me.ButtonStyle.Size = New System.Drawing.Size(76, 16)
        Me.ButtonStyle.TabIndex = 12
        Me.ButtonStyle.TabStop = False
        '
        'Buttondownstyle
        '
        Me.Buttondownstyle.Image = CType(resources.GetObject("Buttondownstyle.Image"), System.Drawing.Image)
        Me.Buttondownstyle.Location = New System.Drawing.Point(168, 29)
        Me.Buttondownstyle.Name = "Buttondownstyle"
        Me.Buttondownstyle.Size = New System.Drawing.Size(16, 16)
        Me.Buttondownstyle.TabIndex = 1
        '
        'tpSpecial
        '
        Me.tpSpecial.Controls.Add(Me.gb2)
        Me.tpSpecial.Controls.Add(Me.gb1)
        Me.tpSpecial.Location = New System.Drawing.Point(4, 22)
        Me.tpSpecial.Name = "tpSpecial"
        Me.tpSpecial.Size = New System.Drawing.Size(400, 182)
        Me.tpSpecial.TabIndex = 5
        Me.tpSpecial.Text = "Special"
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.rtbTheme)
        Me.gb2.Controls.Add(Me.btThemeFonte)
        Me.gb2.Location = New System.Drawing.Point(8, 88)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(360, 72)
        Me.gb2.TabIndex = 3
        Me.gb2.TabStop = False
        Me.gb2.Text = "Theme Annotations"
        '
        'rtbTheme
        '
        Me.rtbTheme.Location = New System.Drawing.Point(48, 16)
        Me.rtbTheme.Name = "rtbTheme"
        Me.rtbTheme.ReadOnly = True
        Me.rtbTheme.Size = New System.Drawing.Size(168, 32)
        Me.rtbTheme.TabIndex = 2
        Me.rtbTheme.Text = ""
        '
        'btThemeFonte
        '
        Me.btThemeFonte.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btThemeFonte.Location = New System.Drawing.Point(8, 16)
        Me.btThemeFonte.Name = "btThemeFonte"
        Me.btThemeFonte.Size = New System.Drawing.Size(32, 32)
        Me.btThemeFonte.TabIndex = 1
        Me.btThemeFonte.Text = "A"
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.rtbClick)
        Me.gb1.Controls.Add(Me.btFonteClick)
        Me.gb1.Location = New System.Drawing.Point(8, 8)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(360, 72)
        Me.gb1.TabIndex = 2
        Me.gb1.TabStop = False
        Me.gb1.Text = "Click Annotations"
        '
        'rtbClick
        '
        Me.rtbClick.Location = New System.Drawing.Point(48, 16)
        Me.rtbClick.Name = "rtbClick"
        Me.rtbClick.ReadOnly = True
        Me.rtbClick.Size = New System.Drawing.Size(168, 32)
        Me.rtbClick.TabIndex = 1
        Me.rtbClick.Text = ""
        '
        'btFonteClick
        '
        Me.btFonteClick.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFonteClick.Location = New System.Drawing.Point(8, 16)
        Me.btFonteClick.Name = "btFonteClick"
        Me.btFonteClick.Size = New System.Drawing.Size(32, 32)
        Me.btFonteClick.TabIndex = 0
        Me.btFonteClick.Text = "A"
        '
        'tpText
        '
        Me.tpText.Controls.Add(Me.GroupBox15)
        Me.tpText.Location = New System.Drawing.Point(4, 22)
        Me.tpText.Name = "tpText"
        Me.tpText.Size = New System.Drawing.Size(400, 182)
        Me.tpText.TabIndex = 3
        Me.tpText.Text = "Text"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RichTextBox1)
        Me.GroupBox15.Controls.Add(Me.Button5)
        Me.GroupBox15.Location = New System.Drawing.Point(20, 55)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(360, 72)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Click Annotations"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(48, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(168, 32)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(8, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(32, 32)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "A"
        '
        'tpTextPoint
        '
        Me.tpTextPoint.Controls.Add(Me.GroupBox16)
        Me.tpTextPoint.Location = New System.Drawing.Point(4, 22)
        Me.tpTextPoint.Name = "tpTextPoint"
        Me.tpTextPoint.Size = New System.Drawing.Size(400, 182)
        Me.tpTextPoint.TabIndex = 4
        Me.tpTextPoint.Text = "Text Point"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.RichTextBox2)
        Me.GroupBox16.Controls.Add(Me.Button6)
        Me.GroupBox16.Location = New System.Drawing.Point(20, 55)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(360, 72)
        Me.GroupBox16.TabIndex = 3
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Click Annotations"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(48, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(168, 32)
        Me.RichTextBox2.TabIndex = 1
        Me.RichTextBox2.Text = ""
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(8, 16)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(32, 32)
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "A"
        '
        'tpMeasure
        '
        Me.tpMeasure.Location = New System.Drawing.Point(4, 22)
        Me.tpMeasure.Name = "tpMeasure"
        Me.tpMeasure.Size = New System.Drawing.Size(400, 182)
        Me.tpMeasure.TabIndex = 6
        Me.tpMeasure.Text = "Measure"
        '
        'tpRadius
        '
        Me.tpRadius.Controls.Add(Me.GroupBox13)
        Me.tpRadius.Controls.Add(Me.GroupBox14)
        Me.tpRadius.Location = New System.Drawing.Point(4, 22)
        Me.tpRadius.Name = "tpRadius"
        Me.tpRadius.Size = New System.Drawing.Size(400, 182)
        Me.tpRadius.TabIndex = 7
        Me.tpRadius.Text = "Radius"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CheckBox2)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox13.Controls.Add(Me.PictureBox16)
        Me.GroupBox13.Controls.Add(Me.PictureBox17)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(184, 152)
        Me.GroupBox13.TabIndex = 6
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Boundaries"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(168, 24)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Outline"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(80, 94)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown2.TabIndex = 2
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(80, 60)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox16.TabIndex = 13
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.Location = New System.Drawing.Point(78, 58)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox17.TabIndex = 3
        Me.PictureBox17.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Weight"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Color"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Panel11)
        Me.GroupBox14.Controls.Add(Me.Button3)
        Me.GroupBox14.Controls.Add(Me.Button4)
        Me.GroupBox14.Controls.Add(Me.PictureBox19)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.Label14)
        Me.GroupBox14.Controls.Add(Me.Panel12)
        Me.GroupBox14.Location = New System.Drawing.Point(200, 15)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(192, 152)
        Me.GroupBox14.TabIndex = 7
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Fill"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.PictureBox18)
        Me.Panel11.Location = New System.Drawing.Point(78, 62)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(32, 24)
        Me.Panel11.TabIndex = 16
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(0, -4)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox18.TabIndex = 1
        Me.PictureBox18.TabStop = False
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(112, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(16, 27)
        Me.Button3.TabIndex = 12
        '
        'Button4
        '
        Me.Button4.ImageIndex = 9
        Me.Button4.Location = New System.Drawing.Point(77, 60)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(34, 27)
        Me.Button4.TabIndex = 11
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.Black
        Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox19.Location = New System.Drawing.Point(80, 18)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox19.TabIndex = 4
        Me.PictureBox19.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Color"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Style"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.Panel14)
        Me.Panel12.Controls.Add(Me.Panel15)
        Me.Panel12.Controls.Add(Me.Panel16)
        Me.Panel12.Controls.Add(Me.Panel17)
        Me.Panel12.Controls.Add(Me.Panel18)
        Me.Panel12.Controls.Add(Me.Panel19)
        Me.Panel12.Controls.Add(Me.Panel20)
        Me.Panel12.Location = New System.Drawing.Point(22, 88)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(144, 55)
        Me.Panel12.TabIndex = 15
        Me.Panel12.Visible = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.PictureBox20)
        Me.Panel13.Location = New System.Drawing.Point(73, 28)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(32, 24)
        Me.Panel13.TabIndex = 6
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox20.TabIndex = 1
        Me.PictureBox20.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.PictureBox21)
        Me.Panel14.Location = New System.Drawing.Point(39, 28)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(32, 24)
        Me.Panel14.TabIndex = 5
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox21.TabIndex = 1
        Me.PictureBox21.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.PictureBox22)
        Me.Panel15.Location = New System.Drawing.Point(4, 28)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(32, 24)
        Me.Panel15.TabIndex = 4
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox22.TabIndex = 1
        Me.PictureBox22.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.PictureBox23)
        Me.Panel16.Location = New System.Drawing.Point(73, 4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(32, 24)
        Me.Panel16.TabIndex = 2
        '
        'PictureBox23
        '
        Me.PictureBox23.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox23.TabIndex = 1
        Me.PictureBox23.TabStop = False
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.PictureBox24)
        Me.Panel17.Location = New System.Drawing.Point(4, 4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(32, 24)
        Me.Panel17.TabIndex = 0
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox24.TabIndex = 0
        Me.PictureBox24.TabStop = False
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.PictureBox25)
        Me.Panel18.Location = New System.Drawing.Point(39, 4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(32, 24)
        Me.Panel18.TabIndex = 1
        '
        'PictureBox25
        '
        Me.PictureBox25.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox25.TabIndex = 1
        Me.PictureBox25.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.PictureBox26)
        Me.Panel19.Location = New System.Drawing.Point(108, 4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(32, 24)
        Me.Panel19.TabIndex = 3
        '
        'PictureBox26
        '
        Me.PictureBox26.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox26.TabIndex = 1
        Me.PictureBox26.TabStop = False
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.PictureBox27)
        Me.Panel20.Location = New System.Drawing.Point(108, 28)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(32, 24)
        Me.Panel20.TabIndex = 7
        '
        'PictureBox27
        '
        Me.PictureBox27.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox27.TabIndex = 1
        Me.PictureBox27.TabStop = False
        '
        'tpScale
        '
        Me.tpScale.Controls.Add(Me.GroupBox5)
        Me.tpScale.Location = New System.Drawing.Point(4, 22)
        Me.tpScale.Name = "tpScale"
        Me.tpScale.Size = New System.Drawing.Size(426, 246)
        Me.tpScale.TabIndex = 3
        Me.tpScale.Text = "Scale"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(424, 208)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btFont)
        Me.GroupBox7.Controls.Add(Me.picBackColor)
        Me.GroupBox7.Location = New System.Drawing.Point(160, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(120, 184)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Colors"
        '
        'btFont
        '
        Me.btFont.Location = New System.Drawing.Point(16, 56)
        Me.btFont.Name = "btFont"
        Me.btFont.Size = New System.Drawing.Size(24, 24)
        Me.btFont.TabIndex = 1
        Me.btFont.Text = "A"
        '
        'picBackColor
        '
        Me.picBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picBackColor.Location = New System.Drawing.Point(16, 24)
        Me.picBackColor.Name = "picBackColor"
        Me.picBackColor.Size = New System.Drawing.Size(24, 16)
        Me.picBackColor.TabIndex = 0
        Me.picBackColor.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtBarWidth)
        Me.GroupBox6.Controls.Add(Me.txtMinTicSpace)
        Me.GroupBox6.Controls.Add(Me.cbBorderStyle)
        Me.GroupBox6.Controls.Add(Me.cbAdjust)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(144, 184)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "General"
        '
        'txtBarWidth
        '
        Me.txtBarWidth.Location = New System.Drawing.Point(8, 16)
        Me.txtBarWidth.Name = "txtBarWidth"
        Me.txtBarWidth.Size = New System.Drawing.Size(80, 20)
        Me.txtBarWidth.TabIndex = 0
        Me.txtBarWidth.Text = ""
        '
        'txtMinTicSpace
        '
        Me.txtMinTicSpace.Location = New System.Drawing.Point(8, 40)
        Me.txtMinTicSpace.Name = "txtMinTicSpace"
        Me.txtMinTicSpace.Size = New System.Drawing.Size(80, 20)
        Me.txtMinTicSpace.TabIndex = 1
        Me.txtMinTicSpace.Text = ""
        '
        'cbBorderStyle
        '
        Me.cbBorderStyle.Items.AddRange(New Object() {"Transparent", "Solid"})
        Me.cbBorderStyle.Location = New System.Drawing.Point(8, 64)
        Me.cbBorderStyle.Name = "cbBorderStyle"
        Me.cbBorderStyle.Size = New System.Drawing.Size(96, 21)
        Me.cbBorderStyle.TabIndex = 3
        Me.cbBorderStyle.Text = "Transparent"
        '
        'cbAdjust
        '
        Me.cbAdjust.Location = New System.Drawing.Point(8, 88)
        Me.cbAdjust.Name = "cbAdjust"
        Me.cbAdjust.Size = New System.Drawing.Size(120, 24)
        Me.cbAdjust.TabIndex = 2
        Me.cbAdjust.Text = "Adjust for latitude"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cbScaleUnits)
        Me.GroupBox8.Controls.Add(Me.cbScreenUnits)
        Me.GroupBox8.Controls.Add(Me.cbMapaUnits)
        Me.GroupBox8.Location = New System.Drawing.Point(288, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(128, 184)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Units"
        '
        'cbScaleUnits
        '
        Me.cbScaleUnits.Items.AddRange(New Object() {"Miles", "Feet", "Meters", "Kilometers"})
        Me.cbScaleUnits.Location = New System.Drawing.Point(16, 64)
        Me.cbScaleUnits.Name = "cbScaleUnits"
        Me.cbScaleUnits.Size = New System.Drawing.Size(96, 21)
        Me.cbScaleUnits.TabIndex = 6
        Me.cbScaleUnits.Text = "Km"
        '
        'cbScreenUnits
        '
        Me.cbScreenUnits.Items.AddRange(New Object() {"Centimeters", "Inches"})
        Me.cbScreenUnits.Location = New System.Drawing.Point(16, 96)
        Me.cbScreenUnits.Name = "cbScreenUnits"
        Me.cbScreenUnits.Size = New System.Drawing.Size(96, 21)
        Me.cbScreenUnits.TabIndex = 5
        Me.cbScreenUnits.Text = "Centimeters"
        '
        'cbMapaUnits
        '
        Me.cbMapaUnits.Items.AddRange(New Object() {"Decimal Degrees", "Feet", "Meters"})
        Me.cbMapaUnits.Location = New System.Drawing.Point(16, 32)
        Me.cbMapaUnits.Name = "cbMapaUnits"
        Me.cbMapaUnits.Size = New System.Drawing.Size(96, 21)
        Me.cbMapaUnits.TabIndex = 4
        Me.cbMapaUnits.Text = "Decimal Degrees"
        '
        'tpThemes
        '
        Me.tpThemes.Controls.Add(Me.GroupBox4)
        Me.tpThemes.Location = New System.Drawing.Point(4, 22)
        Me.tpThemes.Name = "tpThemes"
        Me.tpThemes.Size = New System.Drawing.Size(426, 246)
        Me.tpThemes.TabIndex = 4
        Me.tpThemes.Text = "Themes"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(416, 200)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'fd
        '
        Me.fd.ShowColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(352, 240)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(72, 22)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "OK"
        '
        'frmStandard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(434, 272)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.tc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStandard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Standard"
        Me.tc.ResumeLayout(False)
        Me.tpMap.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tpAnn.ResumeLayout(False)
        Me.tcAnn.ResumeLayout(False)
        Me.tpRectangle.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.PanelSampleFill.ResumeLayout(False)
        Me.Panelfillstyle.ResumeLayout(False)
        Me.Panelfs7.ResumeLayout(False)
        Me.Panelfs6.ResumeLayout(False)
        Me.Panelfs5.ResumeLayout(False)
        Me.Panelfs3.ResumeLayout(False)
        Me.Panelfs1.ResumeLayout(False)
        Me.Panelfs2.ResumeLayout(False)
        Me.Panelfs4.ResumeLayout(False)
        Me.Panelfs8.ResumeLayout(False)
        Me.tpElipse.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.tpLine.ResumeLayout(False)
        Me.gbLine.ResumeLayout(False)
        Me.PanelStyle.ResumeLayout(False)
        Me.Panelln5.ResumeLayout(False)
        Me.Panelln4.ResumeLayout(False)
        Me.Panelln3.ResumeLayout(False)
        Me.Panelln1.ResumeLayout(False)
        Me.Panelln2.ResumeLayout(False)
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSpecial.ResumeLayout(False)
        Me.gb2.ResumeLayout(False)
        Me.gb1.ResumeLayout(False)
        Me.tpText.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.tpTextPoint.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.tpRadius.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.tpScale.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.tpThemes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
