Imports EvtaRa.GeneralModule
Partial Public Class frmStilo
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStilo))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBoxArea = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbOutline = New System.Windows.Forms.CheckBox
        Me.nudWeightArea = New System.Windows.Forms.NumericUpDown
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBoxcolorarea = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PanelSampleFill = New System.Windows.Forms.Panel
        Me.pbSampleFill = New System.Windows.Forms.PictureBox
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
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBoxLine = New System.Windows.Forms.GroupBox
        Me.GroupBoxText = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PanelSampleLine = New System.Windows.Forms.Panel
        Me.pbSampleLine = New System.Windows.Forms.PictureBox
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
        Me.Buttondownstyle = New System.Windows.Forms.Button
        Me.GroupBoxPoint = New System.Windows.Forms.GroupBox
        Me.PanelSamplePoint = New System.Windows.Forms.Panel
        Me.pbSamplePoint = New System.Windows.Forms.PictureBox
        Me.GroupBoxP = New System.Windows.Forms.GroupBox
        Me.txtboxRotation = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbRotation = New System.Windows.Forms.TrackBar
        Me.cbCaracter = New System.Windows.Forms.ComboBox
        Me.cbFontes = New System.Windows.Forms.ComboBox
        Me.cbOutlinePoint = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBoxoutlinecolorpoint = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBoxcolorpoint = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudSizePoint = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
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
        Me.Buttondownstylepoint = New System.Windows.Forms.Button
        Me.Buttonstylepoint = New System.Windows.Forms.Button
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList5 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btApply = New System.Windows.Forms.Button
        Me.mapsample = New AxMapObjectsLT2.AxMap
        Me.Graphic = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBoxTexto = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBoxLabelPlacer = New System.Windows.Forms.GroupBox
        Me.CheckBoxPlaceOn = New System.Windows.Forms.CheckBox
        Me.CheckBoxPlaceBelow = New System.Windows.Forms.CheckBox
        Me.CheckBoxPlaceAbove = New System.Windows.Forms.CheckBox
        Me.PictureBoxfeature = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.CheckBoxScaleDependent = New System.Windows.Forms.CheckBox
        Me.nudSize = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBoxDraw = New System.Windows.Forms.CheckBox
        Me.CheckBoxAllow = New System.Windows.Forms.CheckBox
        Me.CheckBoxMask = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ButtonMask = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboBoxField = New System.Windows.Forms.ComboBox
        Me.CheckBoxDisplay = New System.Windows.Forms.CheckBox
        Me.MapText = New AxMapObjectsLT2.AxMap
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btEditQuery = New System.Windows.Forms.Button
        Me.txtString = New System.Windows.Forms.TextBox
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.GroupBoxArea.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBoxLine.SuspendLayout()
        Me.GroupBoxText.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.PanelSampleLine.SuspendLayout()
        Me.PanelStyle.SuspendLayout()
        Me.Panelln5.SuspendLayout()
        Me.Panelln4.SuspendLayout()
        Me.Panelln3.SuspendLayout()
        Me.Panelln1.SuspendLayout()
        Me.Panelln2.SuspendLayout()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPoint.SuspendLayout()
        Me.PanelSamplePoint.SuspendLayout()
        Me.GroupBoxP.SuspendLayout()
        CType(Me.tbRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSizePoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelstylepoint.SuspendLayout()
        Me.Panelsp5.SuspendLayout()
        Me.Panelsp4.SuspendLayout()
        Me.Panelsp2.SuspendLayout()
        Me.Panelsp3.SuspendLayout()
        Me.Panelsp1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.mapsample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Graphic.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBoxTexto.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBoxLabelPlacer.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.MapText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 22)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OK"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(160, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 22)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        '
        'GroupBoxArea
        '
        Me.GroupBoxArea.Controls.Add(Me.GroupBox1)
        Me.GroupBoxArea.Controls.Add(Me.GroupBox2)
        Me.GroupBoxArea.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxArea.Name = "GroupBoxArea"
        Me.GroupBoxArea.Size = New System.Drawing.Size(392, 264)
        Me.GroupBoxArea.TabIndex = 2
        Me.GroupBoxArea.TabStop = False
        Me.GroupBoxArea.Text = "Area"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbOutline)
        Me.GroupBox1.Controls.Add(Me.nudWeightArea)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBoxcolorarea)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 240)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Boundaries"
        '
        'cbOutline
        '
        Me.cbOutline.Location = New System.Drawing.Point(8, 40)
        Me.cbOutline.Name = "cbOutline"
        Me.cbOutline.Size = New System.Drawing.Size(144, 24)
        Me.cbOutline.TabIndex = 0
        Me.cbOutline.Text = "Outline"
        '
        'nudWeightArea
        '
        Me.nudWeightArea.Location = New System.Drawing.Point(88, 164)
        Me.nudWeightArea.Maximum = New System.Decimal(New Integer() {72, 0, 0, 0})
        Me.nudWeightArea.Name = "nudWeightArea"
        Me.nudWeightArea.Size = New System.Drawing.Size(48, 20)
        Me.nudWeightArea.TabIndex = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(90, 98)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PictureBoxcolorarea
        '
        Me.PictureBoxcolorarea.BackColor = System.Drawing.Color.White
        Me.PictureBoxcolorarea.Location = New System.Drawing.Point(88, 96)
        Me.PictureBoxcolorarea.Name = "PictureBoxcolorarea"
        Me.PictureBoxcolorarea.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorarea.TabIndex = 3
        Me.PictureBoxcolorarea.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Weight"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Color"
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
        Me.GroupBox2.Location = New System.Drawing.Point(176, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 240)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fill"
        '
        'PanelSampleFill
        '
        Me.PanelSampleFill.Controls.Add(Me.pbSampleFill)
        Me.PanelSampleFill.Location = New System.Drawing.Point(88, 102)
        Me.PanelSampleFill.Name = "PanelSampleFill"
        Me.PanelSampleFill.Size = New System.Drawing.Size(33, 26)
        Me.PanelSampleFill.TabIndex = 16
        '
        'pbSampleFill
        '
        Me.pbSampleFill.BackColor = System.Drawing.SystemColors.Control
        Me.pbSampleFill.Image = CType(resources.GetObject("pbSampleFill.Image"), System.Drawing.Image)
        Me.pbSampleFill.Location = New System.Drawing.Point(0, -6)
        Me.pbSampleFill.Name = "pbSampleFill"
        Me.pbSampleFill.Size = New System.Drawing.Size(32, 38)
        Me.pbSampleFill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbSampleFill.TabIndex = 0
        Me.pbSampleFill.TabStop = False
        '
        'Buttondownfill
        '
        Me.Buttondownfill.Image = CType(resources.GetObject("Buttondownfill.Image"), System.Drawing.Image)
        Me.Buttondownfill.Location = New System.Drawing.Point(121, 101)
        Me.Buttondownfill.Name = "Buttondownfill"
        Me.Buttondownfill.Size = New System.Drawing.Size(16, 28)
        Me.Buttondownfill.TabIndex = 0
        '
        'Buttonfillstyle
        '
        Me.Buttonfillstyle.ImageIndex = 1
        Me.Buttonfillstyle.ImageList = Me.ImageList3
        Me.Buttonfillstyle.Location = New System.Drawing.Point(88, 101)
        Me.Buttonfillstyle.Name = "Buttonfillstyle"
        Me.Buttonfillstyle.Size = New System.Drawing.Size(35, 28)
        Me.Buttonfillstyle.TabIndex = 11
        Me.Buttonfillstyle.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.PictureBoxcolorfill.Location = New System.Drawing.Point(88, 24)
        Me.PictureBoxcolorfill.Name = "PictureBoxcolorfill"
        Me.PictureBoxcolorfill.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorfill.TabIndex = 4
        Me.PictureBoxcolorfill.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 107)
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
        Me.Panelfillstyle.Location = New System.Drawing.Point(32, 129)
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
        Me.PictureBoxfs1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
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
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(70, 22)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(76, 15)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBoxLine
        '
        Me.GroupBoxLine.Controls.Add(Me.GroupBoxText)
        Me.GroupBoxLine.Controls.Add(Me.GroupBox4)
        Me.GroupBoxLine.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxLine.Name = "GroupBoxLine"
        Me.GroupBoxLine.Size = New System.Drawing.Size(392, 264)
        Me.GroupBoxLine.TabIndex = 0
        Me.GroupBoxLine.TabStop = False
        Me.GroupBoxLine.Text = "Line"
        '
        'GroupBoxText
        '
        Me.GroupBoxText.Controls.Add(Me.Label2)
        Me.GroupBoxText.Controls.Add(Me.Label1)
        Me.GroupBoxText.Controls.Add(Me.PictureBox1)
        Me.GroupBoxText.Controls.Add(Me.ComboBox1)
        Me.GroupBoxText.Location = New System.Drawing.Point(-256, 0)
        Me.GroupBoxText.Name = "GroupBoxText"
        Me.GroupBoxText.Size = New System.Drawing.Size(256, 272)
        Me.GroupBoxText.TabIndex = 7
        Me.GroupBoxText.TabStop = False
        Me.GroupBoxText.Text = "Text"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Color"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Size"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(120, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 24)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(88, 168)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox1.TabIndex = 0
        Me.ComboBox1.Text = "ComboBox1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PanelSampleLine)
        Me.GroupBox4.Controls.Add(Me.PanelStyle)
        Me.GroupBox4.Controls.Add(Me.nudWeight)
        Me.GroupBox4.Controls.Add(Me.PictureBoxcolorline)
        Me.GroupBox4.Controls.Add(Me.PictureBox4)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ButtonStyle)
        Me.GroupBox4.Controls.Add(Me.Buttondownstyle)
        Me.GroupBox4.Location = New System.Drawing.Point(32, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(328, 200)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'PanelSampleLine
        '
        Me.PanelSampleLine.Controls.Add(Me.pbSampleLine)
        Me.PanelSampleLine.Location = New System.Drawing.Point(145, 33)
        Me.PanelSampleLine.Name = "PanelSampleLine"
        Me.PanelSampleLine.Size = New System.Drawing.Size(76, 16)
        Me.PanelSampleLine.TabIndex = 17
        '
        'pbSampleLine
        '
        Me.pbSampleLine.BackColor = System.Drawing.SystemColors.Control
        Me.pbSampleLine.Image = CType(resources.GetObject("pbSampleLine.Image"), System.Drawing.Image)
        Me.pbSampleLine.Location = New System.Drawing.Point(0, 0)
        Me.pbSampleLine.Name = "pbSampleLine"
        Me.pbSampleLine.Size = New System.Drawing.Size(76, 16)
        Me.pbSampleLine.TabIndex = 0
        Me.pbSampleLine.TabStop = False
        '
        'PanelStyle
        '
        Me.PanelStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStyle.Controls.Add(Me.Panelln5)
        Me.PanelStyle.Controls.Add(Me.Panelln4)
        Me.PanelStyle.Controls.Add(Me.Panelln3)
        Me.PanelStyle.Controls.Add(Me.Panelln1)
        Me.PanelStyle.Controls.Add(Me.Panelln2)
        Me.PanelStyle.Location = New System.Drawing.Point(142, 50)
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
        Me.Panelln1.Size = New System.Drawing.Size(76, 16)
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
        Me.nudWeight.Location = New System.Drawing.Point(158, 152)
        Me.nudWeight.Maximum = New System.Decimal(New Integer() {72, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Size = New System.Drawing.Size(50, 20)
        Me.nudWeight.TabIndex = 1
        '
        'PictureBoxcolorline
        '
        Me.PictureBoxcolorline.BackColor = System.Drawing.Color.Black
        Me.PictureBoxcolorline.Location = New System.Drawing.Point(158, 99)
        Me.PictureBoxcolorline.Name = "PictureBoxcolorline"
        Me.PictureBoxcolorline.Size = New System.Drawing.Size(50, 2)
        Me.PictureBoxcolorline.TabIndex = 9
        Me.PictureBoxcolorline.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(158, 88)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(50, 24)
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Color"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Weight"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Style"
        '
        'ButtonStyle
        '
        Me.ButtonStyle.ImageIndex = 0
        Me.ButtonStyle.ImageList = Me.ImageList2
        Me.ButtonStyle.Location = New System.Drawing.Point(144, 32)
        Me.ButtonStyle.Name = "ButtonStyle"
        Me.ButtonStyle.Size = New System.Drawing.Size(79, 18)
        Me.ButtonStyle.TabIndex = 12
        Me.ButtonStyle.TabStop = False
        '
        'Buttondownstyle
        '
        Me.Buttondownstyle.Image = CType(resources.GetObject("Buttondownstyle.Image"), System.Drawing.Image)
        Me.Buttondownstyle.Location = New System.Drawing.Point(224, 32)
        Me.Buttondownstyle.Name = "Buttondownstyle"
        Me.Buttondownstyle.Size = New System.Drawing.Size(16, 18)
        Me.Buttondownstyle.TabIndex = 0
        '
        'GroupBoxPoint
        '
        Me.GroupBoxPoint.Controls.Add(Me.PanelSamplePoint)
        Me.GroupBoxPoint.Controls.Add(Me.GroupBoxP)
        Me.GroupBoxPoint.Controls.Add(Me.cbOutlinePoint)
        Me.GroupBoxPoint.Controls.Add(Me.Label14)
        Me.GroupBoxPoint.Controls.Add(Me.PictureBox5)
        Me.GroupBoxPoint.Controls.Add(Me.PictureBoxoutlinecolorpoint)
        Me.GroupBoxPoint.Controls.Add(Me.Label11)
        Me.GroupBoxPoint.Controls.Add(Me.PictureBoxcolorpoint)
        Me.GroupBoxPoint.Controls.Add(Me.Label12)
        Me.GroupBoxPoint.Controls.Add(Me.nudSizePoint)
        Me.GroupBoxPoint.Controls.Add(Me.Label13)
        Me.GroupBoxPoint.Controls.Add(Me.Panelstylepoint)
        Me.GroupBoxPoint.Controls.Add(Me.Buttondownstylepoint)
        Me.GroupBoxPoint.Controls.Add(Me.Buttonstylepoint)
        Me.GroupBoxPoint.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxPoint.Name = "GroupBoxPoint"
        Me.GroupBoxPoint.Size = New System.Drawing.Size(392, 264)
        Me.GroupBoxPoint.TabIndex = 1
        Me.GroupBoxPoint.TabStop = False
        Me.GroupBoxPoint.Text = "Point"
        '
        'PanelSamplePoint
        '
        Me.PanelSamplePoint.BackColor = System.Drawing.Color.White
        Me.PanelSamplePoint.Controls.Add(Me.pbSamplePoint)
        Me.PanelSamplePoint.Location = New System.Drawing.Point(129, 193)
        Me.PanelSamplePoint.Name = "PanelSamplePoint"
        Me.PanelSamplePoint.Size = New System.Drawing.Size(30, 22)
        Me.PanelSamplePoint.TabIndex = 30
        '
        'pbSamplePoint
        '
        Me.pbSamplePoint.BackColor = System.Drawing.SystemColors.Control
        Me.pbSamplePoint.Image = CType(resources.GetObject("pbSamplePoint.Image"), System.Drawing.Image)
        Me.pbSamplePoint.Location = New System.Drawing.Point(-2, -5)
        Me.pbSamplePoint.Name = "pbSamplePoint"
        Me.pbSamplePoint.Size = New System.Drawing.Size(32, 56)
        Me.pbSamplePoint.TabIndex = 1
        Me.pbSamplePoint.TabStop = False
        '
        'GroupBoxP
        '
        Me.GroupBoxP.Controls.Add(Me.txtboxRotation)
        Me.GroupBoxP.Controls.Add(Me.Label22)
        Me.GroupBoxP.Controls.Add(Me.Label21)
        Me.GroupBoxP.Controls.Add(Me.Label20)
        Me.GroupBoxP.Controls.Add(Me.tbRotation)
        Me.GroupBoxP.Controls.Add(Me.cbCaracter)
        Me.GroupBoxP.Controls.Add(Me.cbFontes)
        Me.GroupBoxP.Location = New System.Drawing.Point(200, 16)
        Me.GroupBoxP.Name = "GroupBoxP"
        Me.GroupBoxP.Size = New System.Drawing.Size(184, 160)
        Me.GroupBoxP.TabIndex = 0
        Me.GroupBoxP.TabStop = False
        '
        'txtboxRotation
        '
        Me.txtboxRotation.BackColor = System.Drawing.SystemColors.Window
        Me.txtboxRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtboxRotation.Location = New System.Drawing.Point(112, 80)
        Me.txtboxRotation.Name = "txtboxRotation"
        Me.txtboxRotation.ReadOnly = True
        Me.txtboxRotation.Size = New System.Drawing.Size(48, 20)
        Me.txtboxRotation.TabIndex = 28
        Me.txtboxRotation.TabStop = False
        Me.txtboxRotation.Text = "0"
        Me.txtboxRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 16)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Rotation"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 16)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Character Index"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 16)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Font"
        '
        'tbRotation
        '
        Me.tbRotation.BackColor = System.Drawing.SystemColors.Control
        Me.tbRotation.Location = New System.Drawing.Point(8, 96)
        Me.tbRotation.Maximum = 360
        Me.tbRotation.Name = "tbRotation"
        Me.tbRotation.Size = New System.Drawing.Size(168, 45)
        Me.tbRotation.TabIndex = 5
        Me.tbRotation.TickFrequency = 15
        '
        'cbCaracter
        '
        Me.cbCaracter.Location = New System.Drawing.Point(128, 48)
        Me.cbCaracter.Name = "cbCaracter"
        Me.cbCaracter.Size = New System.Drawing.Size(48, 21)
        Me.cbCaracter.TabIndex = 4
        '
        'cbFontes
        '
        Me.cbFontes.DropDownWidth = 80
        Me.cbFontes.Location = New System.Drawing.Point(48, 16)
        Me.cbFontes.Name = "cbFontes"
        Me.cbFontes.Size = New System.Drawing.Size(128, 21)
        Me.cbFontes.TabIndex = 3
        '
        'cbOutlinePoint
        '
        Me.cbOutlinePoint.Location = New System.Drawing.Point(8, 21)
        Me.cbOutlinePoint.Name = "cbOutlinePoint"
        Me.cbOutlinePoint.Size = New System.Drawing.Size(168, 24)
        Me.cbOutlinePoint.TabIndex = 0
        Me.cbOutlinePoint.Text = "Outline"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 16)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Outline Color"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(130, 68)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(44, 20)
        Me.PictureBox5.TabIndex = 20
        Me.PictureBox5.TabStop = False
        '
        'PictureBoxoutlinecolorpoint
        '
        Me.PictureBoxoutlinecolorpoint.BackColor = System.Drawing.Color.Black
        Me.PictureBoxoutlinecolorpoint.Location = New System.Drawing.Point(128, 66)
        Me.PictureBoxoutlinecolorpoint.Name = "PictureBoxoutlinecolorpoint"
        Me.PictureBoxoutlinecolorpoint.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxoutlinecolorpoint.TabIndex = 18
        Me.PictureBoxoutlinecolorpoint.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Color"
        '
        'PictureBoxcolorpoint
        '
        Me.PictureBoxcolorpoint.BackColor = System.Drawing.Color.Black
        Me.PictureBoxcolorpoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxcolorpoint.Location = New System.Drawing.Point(128, 108)
        Me.PictureBoxcolorpoint.Name = "PictureBoxcolorpoint"
        Me.PictureBoxcolorpoint.Size = New System.Drawing.Size(48, 24)
        Me.PictureBoxcolorpoint.TabIndex = 5
        Me.PictureBoxcolorpoint.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Size"
        '
        'nudSizePoint
        '
        Me.nudSizePoint.Location = New System.Drawing.Point(128, 152)
        Me.nudSizePoint.Maximum = New System.Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSizePoint.Name = "nudSizePoint"
        Me.nudSizePoint.Size = New System.Drawing.Size(48, 20)
        Me.nudSizePoint.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Style"
        '
        'Panelstylepoint
        '
        Me.Panelstylepoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelstylepoint.Controls.Add(Me.Panelsp5)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp4)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp2)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp3)
        Me.Panelstylepoint.Controls.Add(Me.Panelsp1)
        Me.Panelstylepoint.Location = New System.Drawing.Point(54, 216)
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
        'Buttondownstylepoint
        '
        Me.Buttondownstylepoint.Image = CType(resources.GetObject("Buttondownstylepoint.Image"), System.Drawing.Image)
        Me.Buttondownstylepoint.Location = New System.Drawing.Point(160, 192)
        Me.Buttondownstylepoint.Name = "Buttondownstylepoint"
        Me.Buttondownstylepoint.Size = New System.Drawing.Size(16, 24)
        Me.Buttondownstylepoint.TabIndex = 2
        '
        'Buttonstylepoint
        '
        Me.Buttonstylepoint.ImageIndex = 4
        Me.Buttonstylepoint.ImageList = Me.ImageList4
        Me.Buttonstylepoint.Location = New System.Drawing.Point(128, 192)
        Me.Buttonstylepoint.Name = "Buttonstylepoint"
        Me.Buttonstylepoint.Size = New System.Drawing.Size(32, 24)
        Me.Buttonstylepoint.TabIndex = 14
        '
        'ImageList4
        '
        Me.ImageList4.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList5
        '
        Me.ImageList5.ImageSize = New System.Drawing.Size(32, 24)
        Me.ImageList5.ImageStream = CType(resources.GetObject("ImageList5.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList5.TransparentColor = System.Drawing.Color.Transparent
        '
        'LabelCaption
        '
        Me.LabelCaption.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCaption.Location = New System.Drawing.Point(115, 335)
        Me.LabelCaption.Name = "LabelCaption"
        Me.LabelCaption.Size = New System.Drawing.Size(288, 40)
        Me.LabelCaption.TabIndex = 9
        Me.LabelCaption.Text = "bjbhjk"
        Me.LabelCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btApply)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(176, 389)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 22)
        Me.Panel1.TabIndex = 1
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
        'mapsample
        '
        Me.mapsample.ContainingControl = Me
        Me.mapsample.Location = New System.Drawing.Point(8, 270)
        Me.mapsample.Name = "mapsample"
        Me.mapsample.OcxState = CType(resources.GetObject("mapsample.OcxState"), System.Windows.Forms.AxHost.State)
        Me.mapsample.Size = New System.Drawing.Size(96, 84)
        Me.mapsample.TabIndex = 11
        '
        'Graphic
        '
        Me.Graphic.Controls.Add(Me.TabPage1)
        Me.Graphic.Controls.Add(Me.TabPage2)
        Me.Graphic.Controls.Add(Me.TabPage3)
        Me.Graphic.Location = New System.Drawing.Point(0, 0)
        Me.Graphic.Name = "Graphic"
        Me.Graphic.SelectedIndex = 0
        Me.Graphic.Size = New System.Drawing.Size(416, 384)
        Me.Graphic.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Graphic.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.GroupBoxLine)
        Me.TabPage1.Controls.Add(Me.GroupBoxPoint)
        Me.TabPage1.Controls.Add(Me.GroupBoxArea)
        Me.TabPage1.Controls.Add(Me.mapsample)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(408, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Graphic"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(112, 270)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(288, 33)
        Me.Panel3.TabIndex = 12
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.GroupBoxTexto)
        Me.TabPage2.Controls.Add(Me.MapText)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(408, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Label"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Location = New System.Drawing.Point(112, 270)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(288, 33)
        Me.Panel2.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(286, 31)
        Me.Label19.TabIndex = 0
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxTexto
        '
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox8)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox7)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox6)
        Me.GroupBoxTexto.Controls.Add(Me.GroupBox5)
        Me.GroupBoxTexto.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxTexto.Name = "GroupBoxTexto"
        Me.GroupBoxTexto.Size = New System.Drawing.Size(392, 264)
        Me.GroupBoxTexto.TabIndex = 4
        Me.GroupBoxTexto.TabStop = False
        Me.GroupBoxTexto.Text = "Text"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.GroupBoxLabelPlacer)
        Me.GroupBox8.Location = New System.Drawing.Point(200, 132)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(184, 124)
        Me.GroupBox8.TabIndex = 52
        Me.GroupBox8.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 16)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Placer Priority"
        '
        'GroupBoxLabelPlacer
        '
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceOn)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceBelow)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.CheckBoxPlaceAbove)
        Me.GroupBoxLabelPlacer.Controls.Add(Me.PictureBoxfeature)
        Me.GroupBoxLabelPlacer.Location = New System.Drawing.Point(56, 32)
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
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBoxScaleDependent)
        Me.GroupBox7.Controls.Add(Me.nudSize)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Location = New System.Drawing.Point(200, 60)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(184, 72)
        Me.GroupBox7.TabIndex = 51
        Me.GroupBox7.TabStop = False
        '
        'CheckBoxScaleDependent
        '
        Me.CheckBoxScaleDependent.Location = New System.Drawing.Point(8, 16)
        Me.CheckBoxScaleDependent.Name = "CheckBoxScaleDependent"
        Me.CheckBoxScaleDependent.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxScaleDependent.TabIndex = 7
        Me.CheckBoxScaleDependent.Text = "Scale Dependent"
        '
        'nudSize
        '
        Me.nudSize.DecimalPlaces = 6
        Me.nudSize.Increment = New System.Decimal(New Integer() {10, 0, 0, 196608})
        Me.nudSize.Location = New System.Drawing.Point(104, 40)
        Me.nudSize.Maximum = New System.Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSize.Name = "nudSize"
        Me.nudSize.Size = New System.Drawing.Size(72, 20)
        Me.nudSize.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(26, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 16)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Size "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBoxDraw)
        Me.GroupBox6.Controls.Add(Me.CheckBoxAllow)
        Me.GroupBox6.Controls.Add(Me.CheckBoxMask)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.ButtonMask)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(184, 196)
        Me.GroupBox6.TabIndex = 50
        Me.GroupBox6.TabStop = False
        '
        'CheckBoxDraw
        '
        Me.CheckBoxDraw.Location = New System.Drawing.Point(8, 48)
        Me.CheckBoxDraw.Name = "CheckBoxDraw"
        Me.CheckBoxDraw.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxDraw.TabIndex = 1
        Me.CheckBoxDraw.Text = "Draw BackGround"
        '
        'CheckBoxAllow
        '
        Me.CheckBoxAllow.Location = New System.Drawing.Point(8, 84)
        Me.CheckBoxAllow.Name = "CheckBoxAllow"
        Me.CheckBoxAllow.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxAllow.TabIndex = 2
        Me.CheckBoxAllow.Text = "Allow Duplicates"
        '
        'CheckBoxMask
        '
        Me.CheckBoxMask.Location = New System.Drawing.Point(8, 120)
        Me.CheckBoxMask.Name = "CheckBoxMask"
        Me.CheckBoxMask.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxMask.TabIndex = 3
        Me.CheckBoxMask.Text = "Mask Label"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Mask Color"
        '
        'ButtonMask
        '
        Me.ButtonMask.BackColor = System.Drawing.Color.LightGray
        Me.ButtonMask.ForeColor = System.Drawing.Color.Black
        Me.ButtonMask.Location = New System.Drawing.Point(144, 144)
        Me.ButtonMask.Name = "ButtonMask"
        Me.ButtonMask.Size = New System.Drawing.Size(32, 24)
        Me.ButtonMask.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Font : "
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(80, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 24)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Change Style"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.ComboBoxField)
        Me.GroupBox5.Controls.Add(Me.CheckBoxDisplay)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(376, 40)
        Me.GroupBox5.TabIndex = 49
        Me.GroupBox5.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Change Field"
        '
        'ComboBoxField
        '
        Me.ComboBoxField.Location = New System.Drawing.Point(96, 14)
        Me.ComboBoxField.Name = "ComboBoxField"
        Me.ComboBoxField.Size = New System.Drawing.Size(152, 21)
        Me.ComboBoxField.TabIndex = 0
        '
        'CheckBoxDisplay
        '
        Me.CheckBoxDisplay.Location = New System.Drawing.Point(288, 16)
        Me.CheckBoxDisplay.Name = "CheckBoxDisplay"
        Me.CheckBoxDisplay.Size = New System.Drawing.Size(80, 16)
        Me.CheckBoxDisplay.TabIndex = 9
        Me.CheckBoxDisplay.Text = "Display"
        '
        'MapText
        '
        Me.MapText.ContainingControl = Me
        Me.MapText.Location = New System.Drawing.Point(8, 270)
        Me.MapText.Name = "MapText"
        Me.MapText.OcxState = CType(resources.GetObject("MapText.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MapText.Size = New System.Drawing.Size(96, 84)
        Me.MapText.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btEditQuery)
        Me.TabPage3.Controls.Add(Me.txtString)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(408, 358)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Query"
        '
        'btEditQuery
        '
        Me.btEditQuery.Location = New System.Drawing.Point(264, 167)
        Me.btEditQuery.Name = "btEditQuery"
        Me.btEditQuery.Size = New System.Drawing.Size(136, 22)
        Me.btEditQuery.TabIndex = 1
        Me.btEditQuery.Text = "Edit Query"
        '
        'txtString
        '
        Me.txtString.Location = New System.Drawing.Point(8, 24)
        Me.txtString.Multiline = True
        Me.txtString.Name = "txtString"
        Me.txtString.Size = New System.Drawing.Size(392, 136)
        Me.txtString.TabIndex = 0
        Me.txtString.Text = ""
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontDialog1.ShowColor = True
        '
        'frmStilo
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(414, 415)
        Me.Controls.Add(Me.LabelCaption)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Graphic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStilo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stilo"
        Me.GroupBoxArea.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudWeightArea, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GroupBoxLine.ResumeLayout(False)
        Me.GroupBoxText.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.PanelSampleLine.ResumeLayout(False)
        Me.PanelStyle.ResumeLayout(False)
        Me.Panelln5.ResumeLayout(False)
        Me.Panelln4.ResumeLayout(False)
        Me.Panelln3.ResumeLayout(False)
        Me.Panelln1.ResumeLayout(False)
        Me.Panelln2.ResumeLayout(False)
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPoint.ResumeLayout(False)
        Me.PanelSamplePoint.ResumeLayout(False)
        Me.GroupBoxP.ResumeLayout(False)
        CType(Me.tbRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSizePoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelstylepoint.ResumeLayout(False)
        Me.Panelsp5.ResumeLayout(False)
        Me.Panelsp4.ResumeLayout(False)
        Me.Panelsp2.ResumeLayout(False)
        Me.Panelsp3.ResumeLayout(False)
        Me.Panelsp1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.mapsample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Graphic.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBoxTexto.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBoxLabelPlacer.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.MapText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
