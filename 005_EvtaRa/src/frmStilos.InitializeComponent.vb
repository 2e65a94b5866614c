Option Strict Off
Option Explicit On

Partial Public Class frmStilos
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStilos))
        Me.gbArea = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PanelSampleFill = New System.Windows.Forms.Panel
        Me.PictureBoxSampleFill = New System.Windows.Forms.PictureBox
        Me.Buttondownfill = New System.Windows.Forms.Button
        Me.Buttonfillstyle = New System.Windows.Forms.Button
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbOutline = New System.Windows.Forms.CheckBox
        Me.nudWeightArea = New System.Windows.Forms.NumericUpDown
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBoxcolorarea = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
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
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ButtonStyle = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Buttondownstyle = New System.Windows.Forms.Button
        Me.gbPoint = New System.Windows.Forms.GroupBox
        Me.cbCaracter = New System.Windows.Forms.ComboBox
        Me.Panelstylepoint = New System.Windows.Forms.Panel
        Me.Panelsp5 = New System.Windows.Forms.Panel
        Me.PictureBoxsp5 = New System.Windows.Forms.PictureBox
        Me.Panelsp4 = New System.Windows.Forms.Panel
        Me.PictureBoxsp4 = New System.Windows.Forms.PictureBox
        Me.Panelsp2 = New System.Windows.Forms.Panel
        Me.PictureBoxsp2 = New System.Windows.Forms.PictureBox
        Me.Panelsp3 = New System.Windows.Forms.Panel
        Me.PictureBoxsp3 = New System.Windows.Forms.PictureBox
        Me.Panelsp1 = New System.Windows.Forms.Panel
        Me.PictureBoxsp1 = New System.Windows.Forms.PictureBox
        Me.txtboxRotation = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbFontes = New System.Windows.Forms.ComboBox
        Me.nudSizePoint = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Buttondownstylepoint = New System.Windows.Forms.Button
        Me.Buttonstylepoint = New System.Windows.Forms.Button
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBoxoutlinecolorpoint = New System.Windows.Forms.PictureBox
        Me.lbBarra = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbRotation = New System.Windows.Forms.TrackBar
        Me.PictureBoxcolorpoint = New System.Windows.Forms.PictureBox
        Me.cbOutlinePoint = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.gbArea.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLine.SuspendLayout()
        Me.PanelStyle.SuspendLayout()
        Me.Panelln5.SuspendLayout()
        Me.Panelln4.SuspendLayout()
        Me.Panelln3.SuspendLayout()
        Me.Panelln1.SuspendLayout()
        Me.Panelln2.SuspendLayout()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPoint.SuspendLayout()
        Me.Panelstylepoint.SuspendLayout()
        Me.Panelsp5.SuspendLayout()
        Me.Panelsp4.SuspendLayout()
        Me.Panelsp2.SuspendLayout()
        Me.Panelsp3.SuspendLayout()
        Me.Panelsp1.SuspendLayout()
        CType(Me.nudSizePoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.tbRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbArea
        '
        Me.gbArea.Controls.Add(Me.GroupBox2)
        Me.gbArea.Controls.Add(Me.GroupBox1)
        Me.gbArea.Location = New System.Drawing.Point(8, 8)
        Me.gbArea.Name = "gbArea"
        Me.gbArea.Size = New System.Drawing.Size(210, 304)
        Me.gbArea.TabIndex = 1
        Me.gbArea.TabStop = False
        Me.gbArea.Text = "Area"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PanelSampleFill)
        Me.GroupBox2.Controls.Add(Me.Buttondownfill)
        Me.GroupBox2.Controls.Add(Me.Buttonfillstyle)
        Me.GroupBox2.Controls.Add(Me.PictureBoxcolorfill)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Panelfillstyle)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 152)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fill"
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
        Me.Buttonfillstyle.ImageList = Me.ImageList3
        Me.Buttonfillstyle.Location = New System.Drawing.Point(77, 60)
        Me.Buttonfillstyle.Name = "Buttonfillstyle"
        Me.Buttonfillstyle.Size = New System.Drawing.Size(34, 27)
        Me.Buttonfillstyle.TabIndex = 11
        '
        'ImageList3
        '
        Me.ImageList3.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbOutline)
        Me.GroupBox1.Controls.Add(Me.nudWeightArea)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBoxcolorarea)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(193, 128)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Boundaries"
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
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(64, 322)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 5
        Me.btOK.Text = "&OK"
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(144, 322)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 6
        Me.btCancel.Text = "&Cancel"
        '
        'gbLine
        '
        Me.gbLine.Controls.Add(Me.PanelStyle)
        Me.gbLine.Controls.Add(Me.nudWeight)
        Me.gbLine.Controls.Add(Me.PictureBoxcolorline)
        Me.gbLine.Controls.Add(Me.PictureBox4)
        Me.gbLine.Controls.Add(Me.Label10)
        Me.gbLine.Controls.Add(Me.Label9)
        Me.gbLine.Controls.Add(Me.Label8)
        Me.gbLine.Controls.Add(Me.ButtonStyle)
        Me.gbLine.Controls.Add(Me.Buttondownstyle)
        Me.gbLine.Location = New System.Drawing.Point(8, 8)
        Me.gbLine.Name = "gbLine"
        Me.gbLine.Size = New System.Drawing.Size(210, 192)
        Me.gbLine.TabIndex = 18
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
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(106, 82)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Color"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Weight"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Line Style"
        '
        'ButtonStyle
        '
        Me.ButtonStyle.ImageIndex = 4
        Me.ButtonStyle.ImageList = Me.ImageList2
        Me.ButtonStyle.Location = New System.Drawing.Point(92, 29)
        Me.ButtonStyle.Name = "ButtonStyle"
        Me.ButtonStyle.Size = New System.Drawing.Size(76, 16)
        Me.ButtonStyle.TabIndex = 12
        Me.ButtonStyle.TabStop = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(76, 15)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'Buttondownstyle
        '
        Me.Buttondownstyle.Image = CType(resources.GetObject("Buttondownstyle.Image"), System.Drawing.Image)
        Me.Buttondownstyle.Location = New System.Drawing.Point(168, 29)
        Me.Buttondownstyle.Name = "Buttondownstyle"
        Me.Buttondownstyle.Size = New System.Drawing.Size(16, 16)
        Me.Buttondownstyle.TabIndex = 1
        '
        'gbPoint
        '
        Me.gbPoint.Controls.Add(Me.cbCaracter)
        Me.gbPoint.Controls.Add(Me.Panelstylepoint)
        Me.gbPoint.Controls.Add(Me.txtboxRotation)
        Me.gbPoint.Controls.Add(Me.Label22)
        Me.gbPoint.Controls.Add(Me.Label21)
        Me.gbPoint.Controls.Add(Me.Label20)
        Me.gbPoint.Controls.Add(Me.cbFontes)
        Me.gbPoint.Controls.Add(Me.nudSizePoint)
        Me.gbPoint.Controls.Add(Me.Label11)
        Me.gbPoint.Controls.Add(Me.PictureBox5)
        Me.gbPoint.Controls.Add(Me.Label14)
        Me.gbPoint.Controls.Add(Me.Label12)
        Me.gbPoint.Controls.Add(Me.Label13)
        Me.gbPoint.Controls.Add(Me.Buttondownstylepoint)
        Me.gbPoint.Controls.Add(Me.Buttonstylepoint)
        Me.gbPoint.Controls.Add(Me.PictureBoxoutlinecolorpoint)
        Me.gbPoint.Controls.Add(Me.lbBarra)
        Me.gbPoint.Controls.Add(Me.Panel1)
        Me.gbPoint.Controls.Add(Me.PictureBoxcolorpoint)
        Me.gbPoint.Controls.Add(Me.cbOutlinePoint)
        Me.gbPoint.Location = New System.Drawing.Point(8, 8)
        Me.gbPoint.Name = "gbPoint"
        Me.gbPoint.Size = New System.Drawing.Size(210, 304)
        Me.gbPoint.TabIndex = 22
        Me.gbPoint.TabStop = False
        Me.gbPoint.Text = "Point"
        '
        'cbCaracter
        '
        Me.cbCaracter.Location = New System.Drawing.Point(112, 208)
        Me.cbCaracter.Name = "cbCaracter"
        Me.cbCaracter.Size = New System.Drawing.Size(80, 21)
        Me.cbCaracter.TabIndex = 5
        '
        'Panelstylepoint
        '
        Me.Panelstylepoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelstylepoint.Controls.Add(Me.Panelsp5)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp4)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp2)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp3)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp1)
        Me.Panelstylepoint.Location = New System.Drawing.Point(22, 152)
        Me.Panelstylepoint.Name = "Panelstylepoint"
        Me.Panelstylepoint.Size = New System.Drawing.Size(180, 32)
        Me.Panelstylepoint.TabIndex = 18
        Me.Panelstylepoint.Visible = False
        '
        'Panelsp5
        '
        Me.Panelsp5.BackColor = System.Drawing.Color.White
        Me.Panelsp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsp5.Controls.Add(Me.PictureBoxsp5)
        Me.Panelsp5.Location = New System.Drawing.Point(143, 3)
        Me.Panelsp5.Name = "Panelsp5"
        Me.Panelsp5.Size = New System.Drawing.Size(32, 24)
        Me.Panelsp5.TabIndex = 4
        '
        'PictureBoxsp5
        '
        Me.PictureBoxsp5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxsp5.Image = CType(resources.GetObject("PictureBoxsp5.Image"), System.Drawing.Image)
        Me.PictureBoxsp5.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxsp5.Name = "PictureBoxsp5"
        Me.PictureBoxsp5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxsp5.TabIndex = 1
        Me.PictureBoxsp5.TabStop = False
        '
        'Panelsp4
        '
        Me.Panelsp4.BackColor = System.Drawing.Color.White
        Me.Panelsp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsp4.Controls.Add(Me.PictureBoxsp4)
        Me.Panelsp4.Location = New System.Drawing.Point(108, 3)
        Me.Panelsp4.Name = "Panelsp4"
        Me.Panelsp4.Size = New System.Drawing.Size(32, 24)
        Me.Panelsp4.TabIndex = 3
        '
        'PictureBoxsp4
        '
        Me.PictureBoxsp4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxsp4.Image = CType(resources.GetObject("PictureBoxsp4.Image"), System.Drawing.Image)
        Me.PictureBoxsp4.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxsp4.Name = "PictureBoxsp4"
        Me.PictureBoxsp4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxsp4.TabIndex = 1
        Me.PictureBoxsp4.TabStop = False
        '
        'Panelsp2
        '
        Me.Panelsp2.BackColor = System.Drawing.Color.White
        Me.Panelsp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsp2.Controls.Add(Me.PictureBoxsp2)
        Me.Panelsp2.Location = New System.Drawing.Point(38, 3)
        Me.Panelsp2.Name = "Panelsp2"
        Me.Panelsp2.Size = New System.Drawing.Size(32, 24)
        Me.Panelsp2.TabIndex = 2
        '
        'PictureBoxsp2
        '
        Me.PictureBoxsp2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxsp2.Image = CType(resources.GetObject("PictureBoxsp2.Image"), System.Drawing.Image)
        Me.PictureBoxsp2.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxsp2.Name = "PictureBoxsp2"
        Me.PictureBoxsp2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxsp2.TabIndex = 1
        Me.PictureBoxsp2.TabStop = False
        '
        'Panelsp3
        '
        Me.Panelsp3.BackColor = System.Drawing.Color.White
        Me.Panelsp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsp3.Controls.Add(Me.PictureBoxsp3)
        Me.Panelsp3.Location = New System.Drawing.Point(73, 3)
        Me.Panelsp3.Name = "Panelsp3"
        Me.Panelsp3.Size = New System.Drawing.Size(32, 24)
        Me.Panelsp3.TabIndex = 1
        '
        'PictureBoxsp3
        '
        Me.PictureBoxsp3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxsp3.Image = CType(resources.GetObject("PictureBoxsp3.Image"), System.Drawing.Image)
        Me.PictureBoxsp3.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxsp3.Name = "PictureBoxsp3"
        Me.PictureBoxsp3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxsp3.TabIndex = 1
        Me.PictureBoxsp3.TabStop = False
        '
        'Panelsp1
        '
        Me.Panelsp1.BackColor = System.Drawing.SystemColors.Control
        Me.Panelsp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsp1.Controls.Add(Me.PictureBoxsp1)
        Me.Panelsp1.Location = New System.Drawing.Point(3, 3)
        Me.Panelsp1.Name = "Panelsp1"
        Me.Panelsp1.Size = New System.Drawing.Size(32, 24)
        Me.Panelsp1.TabIndex = 0
        '
        'PictureBoxsp1
        '
        Me.PictureBoxsp1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxsp1.Image = CType(resources.GetObject("PictureBoxsp1.Image"), System.Drawing.Image)
        Me.PictureBoxsp1.Location = New System.Drawing.Point(0, -5)
        Me.PictureBoxsp1.Name = "PictureBoxsp1"
        Me.PictureBoxsp1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxsp1.TabIndex = 0
        Me.PictureBoxsp1.TabStop = False
        '
        'txtboxRotation
        '
        Me.txtboxRotation.BackColor = System.Drawing.SystemColors.Window
        Me.txtboxRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtboxRotation.Location = New System.Drawing.Point(128, 244)
        Me.txtboxRotation.Name = "txtboxRotation"
        Me.txtboxRotation.ReadOnly = True
        Me.txtboxRotation.Size = New System.Drawing.Size(48, 20)
        Me.txtboxRotation.TabIndex = 28
        Me.txtboxRotation.Text = "0"
        Me.txtboxRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(40, 246)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 16)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Rotation"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 210)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 16)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Character Index"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 186)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 16)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Font"
        '
        'cbFontes
        '
        Me.cbFontes.DropDownWidth = 80
        Me.cbFontes.Location = New System.Drawing.Point(56, 184)
        Me.cbFontes.Name = "cbFontes"
        Me.cbFontes.Size = New System.Drawing.Size(136, 21)
        Me.cbFontes.TabIndex = 4
        '
        'nudSizePoint
        '
        Me.nudSizePoint.Location = New System.Drawing.Point(96, 104)
        Me.nudSizePoint.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSizePoint.Name = "nudSizePoint"
        Me.nudSizePoint.Size = New System.Drawing.Size(50, 20)
        Me.nudSizePoint.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Color"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(98, 50)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox5.TabIndex = 20
        Me.PictureBox5.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 16)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Outline Color"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Size"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Style"
        '
        'Buttondownstylepoint
        '
        Me.Buttondownstylepoint.Image = CType(resources.GetObject("Buttondownstylepoint.Image"), System.Drawing.Image)
        Me.Buttondownstylepoint.Location = New System.Drawing.Point(128, 128)
        Me.Buttondownstylepoint.Name = "Buttondownstylepoint"
        Me.Buttondownstylepoint.Size = New System.Drawing.Size(16, 24)
        Me.Buttondownstylepoint.TabIndex = 3
        '
        'Buttonstylepoint
        '
        Me.Buttonstylepoint.ImageIndex = 4
        Me.Buttonstylepoint.ImageList = Me.ImageList4
        Me.Buttonstylepoint.Location = New System.Drawing.Point(96, 128)
        Me.Buttonstylepoint.Name = "Buttonstylepoint"
        Me.Buttonstylepoint.Size = New System.Drawing.Size(32, 24)
        Me.Buttonstylepoint.TabIndex = 14
        Me.Buttonstylepoint.TabStop = False
        '
        'ImageList4
        '
        Me.ImageList4.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureBoxoutlinecolorpoint
        '
        Me.PictureBoxoutlinecolorpoint.BackColor = System.Drawing.Color.Black
        Me.PictureBoxoutlinecolorpoint.Location = New System.Drawing.Point(96, 48)
        Me.PictureBoxoutlinecolorpoint.Name = "PictureBoxoutlinecolorpoint"
        Me.PictureBoxoutlinecolorpoint.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxoutlinecolorpoint.TabIndex = 18
        Me.PictureBoxoutlinecolorpoint.TabStop = False
        '
        'lbBarra
        '
        Me.lbBarra.BackColor = System.Drawing.SystemColors.Control
        Me.lbBarra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbBarra.Location = New System.Drawing.Point(13, 168)
        Me.lbBarra.Name = "lbBarra"
        Me.lbBarra.Size = New System.Drawing.Size(184, 3)
        Me.lbBarra.TabIndex = 30
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tbRotation)
        Me.Panel1.Location = New System.Drawing.Point(8, 262)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 40)
        Me.Panel1.TabIndex = 31
        '
        'tbRotation
        '
        Me.tbRotation.BackColor = System.Drawing.SystemColors.Control
        Me.tbRotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRotation.Location = New System.Drawing.Point(0, 0)
        Me.tbRotation.Maximum = 360
        Me.tbRotation.Name = "tbRotation"
        Me.tbRotation.Size = New System.Drawing.Size(184, 40)
        Me.tbRotation.TabIndex = 6
        Me.tbRotation.TickFrequency = 15
        '
        'PictureBoxcolorpoint
        '
        Me.PictureBoxcolorpoint.BackColor = System.Drawing.Color.Black
        Me.PictureBoxcolorpoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxcolorpoint.Location = New System.Drawing.Point(96, 76)
        Me.PictureBoxcolorpoint.Name = "PictureBoxcolorpoint"
        Me.PictureBoxcolorpoint.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorpoint.TabIndex = 5
        Me.PictureBoxcolorpoint.TabStop = False
        '
        'cbOutlinePoint
        '
        Me.cbOutlinePoint.Location = New System.Drawing.Point(8, 17)
        Me.cbOutlinePoint.Name = "cbOutlinePoint"
        Me.cbOutlinePoint.Size = New System.Drawing.Size(184, 24)
        Me.cbOutlinePoint.TabIndex = 1
        Me.cbOutlinePoint.Text = "Outline"
        '
        'frmStilos
        '
        Me.AcceptButton = Me.btOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(224, 352)
        Me.Controls.Add(Me.gbPoint)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.gbArea)
        Me.Controls.Add(Me.gbLine)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStilos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmStilos"
        Me.gbArea.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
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
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLine.ResumeLayout(False)
        Me.PanelStyle.ResumeLayout(False)
        Me.Panelln5.ResumeLayout(False)
        Me.Panelln4.ResumeLayout(False)
        Me.Panelln3.ResumeLayout(False)
        Me.Panelln1.ResumeLayout(False)
        Me.Panelln2.ResumeLayout(False)
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPoint.ResumeLayout(False)
        Me.Panelstylepoint.ResumeLayout(False)
        Me.Panelsp5.ResumeLayout(False)
        Me.Panelsp4.ResumeLayout(False)
        Me.Panelsp2.ResumeLayout(False)
        Me.Panelsp3.ResumeLayout(False)
        Me.Panelsp1.ResumeLayout(False)
        CType(Me.nudSizePoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.tbRotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
