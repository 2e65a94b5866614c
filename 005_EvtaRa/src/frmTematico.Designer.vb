<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTematico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListBoxFields As System.Windows.Forms.ListBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxConection As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxLayers As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxQueryName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonUnique As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRange As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDot As System.Windows.Forms.RadioButton
    Friend WithEvents gbRange As System.Windows.Forms.GroupBox
    Friend WithEvents nudRanges As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pbCorInicial As System.Windows.Forms.PictureBox
    Friend WithEvents pbCorFinal As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSimboloInicial As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSimboloFinal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gbDot As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pbDotColor As System.Windows.Forms.PictureBox
    Friend WithEvents nudDotSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents tbDotValue As System.Windows.Forms.TextBox
    Friend WithEvents btStat As System.Windows.Forms.Button
    Friend WithEvents cbClassification As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbSum As System.Windows.Forms.Label
    Friend WithEvents lbStdDev As System.Windows.Forms.Label
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents lbMean As System.Windows.Forms.Label
    Friend WithEvents lbMax As System.Windows.Forms.Label
    Friend WithEvents lbCount As System.Windows.Forms.Label
    Friend WithEvents cbFields As System.Windows.Forms.ComboBox
    Friend WithEvents lbNumericFields As System.Windows.Forms.Label
    Friend WithEvents tbCount As System.Windows.Forms.TextBox
    Friend WithEvents tbMax As System.Windows.Forms.TextBox
    Friend WithEvents tbMean As System.Windows.Forms.TextBox
    Friend WithEvents tbMin As System.Windows.Forms.TextBox
    Friend WithEvents tbStdDev As System.Windows.Forms.TextBox
    Friend WithEvents tbSum As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTematico))
        Me.ListBoxFields = New System.Windows.Forms.ListBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ComboBoxConection = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxLayers = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxQueryName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonDot = New System.Windows.Forms.RadioButton
        Me.RadioButtonRange = New System.Windows.Forms.RadioButton
        Me.RadioButtonUnique = New System.Windows.Forms.RadioButton
        Me.gbRange = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbClassification = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudSimboloFinal = New System.Windows.Forms.NumericUpDown
        Me.nudSimboloInicial = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.pbCorFinal = New System.Windows.Forms.PictureBox
        Me.pbCorInicial = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudRanges = New System.Windows.Forms.NumericUpDown
        Me.gbDot = New System.Windows.Forms.GroupBox
        Me.tbDotValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.pbDotColor = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudDotSize = New System.Windows.Forms.NumericUpDown
        Me.cd = New System.Windows.Forms.ColorDialog
        Me.btStat = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbFields = New System.Windows.Forms.ComboBox
        Me.lbNumericFields = New System.Windows.Forms.Label
        Me.tbSum = New System.Windows.Forms.TextBox
        Me.lbSum = New System.Windows.Forms.Label
        Me.tbStdDev = New System.Windows.Forms.TextBox
        Me.lbStdDev = New System.Windows.Forms.Label
        Me.tbMin = New System.Windows.Forms.TextBox
        Me.lbMin = New System.Windows.Forms.Label
        Me.tbMean = New System.Windows.Forms.TextBox
        Me.lbMean = New System.Windows.Forms.Label
        Me.tbMax = New System.Windows.Forms.TextBox
        Me.lbMax = New System.Windows.Forms.Label
        Me.tbCount = New System.Windows.Forms.TextBox
        Me.lbCount = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbRange.SuspendLayout()
        CType(Me.nudSimboloFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSimboloInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDot.SuspendLayout()
        CType(Me.nudDotSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxFields
        '
        Me.ListBoxFields.Location = New System.Drawing.Point(3, 125)
        Me.ListBoxFields.Name = "ListBoxFields"
        Me.ListBoxFields.Size = New System.Drawing.Size(152, 121)
        Me.ListBoxFields.TabIndex = 4
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(230, 283)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 22)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(310, 283)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 22)
        Me.ButtonCancel.TabIndex = 10
        Me.ButtonCancel.Text = "Cancel"
        '
        'ComboBoxConection
        '
        Me.ComboBoxConection.Location = New System.Drawing.Point(7, 24)
        Me.ComboBoxConection.Name = "ComboBoxConection"
        Me.ComboBoxConection.Size = New System.Drawing.Size(171, 21)
        Me.ComboBoxConection.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(190, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Feature"
        '
        'ComboBoxLayers
        '
        Me.ComboBoxLayers.Location = New System.Drawing.Point(190, 24)
        Me.ComboBoxLayers.Name = "ComboBoxLayers"
        Me.ComboBoxLayers.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxLayers.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBoxConection)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBoxLayers)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(379, 56)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Connection"
        '
        'TextBoxQueryName
        '
        Me.TextBoxQueryName.Location = New System.Drawing.Point(94, 256)
        Me.TextBoxQueryName.Name = "TextBoxQueryName"
        Me.TextBoxQueryName.Size = New System.Drawing.Size(288, 20)
        Me.TextBoxQueryName.TabIndex = 8
        Me.TextBoxQueryName.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonDot)
        Me.GroupBox1.Controls.Add(Me.RadioButtonRange)
        Me.GroupBox1.Controls.Add(Me.RadioButtonUnique)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 40)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'RadioButtonDot
        '
        Me.RadioButtonDot.Location = New System.Drawing.Point(160, 10)
        Me.RadioButtonDot.Name = "RadioButtonDot"
        Me.RadioButtonDot.TabIndex = 2
        Me.RadioButtonDot.Text = "Dot Density"
        '
        'RadioButtonRange
        '
        Me.RadioButtonRange.Location = New System.Drawing.Point(88, 10)
        Me.RadioButtonRange.Name = "RadioButtonRange"
        Me.RadioButtonRange.Size = New System.Drawing.Size(72, 24)
        Me.RadioButtonRange.TabIndex = 1
        Me.RadioButtonRange.Text = "Range"
        '
        'RadioButtonUnique
        '
        Me.RadioButtonUnique.Location = New System.Drawing.Point(8, 10)
        Me.RadioButtonUnique.Name = "RadioButtonUnique"
        Me.RadioButtonUnique.Size = New System.Drawing.Size(80, 24)
        Me.RadioButtonUnique.TabIndex = 0
        Me.RadioButtonUnique.Text = "Unique"
        '
        'gbRange
        '
        Me.gbRange.Controls.Add(Me.Label9)
        Me.gbRange.Controls.Add(Me.cbClassification)
        Me.gbRange.Controls.Add(Me.Label8)
        Me.gbRange.Controls.Add(Me.Label7)
        Me.gbRange.Controls.Add(Me.nudSimboloFinal)
        Me.gbRange.Controls.Add(Me.nudSimboloInicial)
        Me.gbRange.Controls.Add(Me.Label6)
        Me.gbRange.Controls.Add(Me.pbCorFinal)
        Me.gbRange.Controls.Add(Me.pbCorInicial)
        Me.gbRange.Controls.Add(Me.Label5)
        Me.gbRange.Controls.Add(Me.Label4)
        Me.gbRange.Controls.Add(Me.nudRanges)
        Me.gbRange.Location = New System.Drawing.Point(166, 104)
        Me.gbRange.Name = "gbRange"
        Me.gbRange.Size = New System.Drawing.Size(216, 142)
        Me.gbRange.TabIndex = 6
        Me.gbRange.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Classification"
        '
        'cbClassification
        '
        Me.cbClassification.Items.AddRange(New Object() {"Quantile", "Equal Value"})
        Me.cbClassification.Location = New System.Drawing.Point(120, 111)
        Me.cbClassification.Name = "cbClassification"
        Me.cbClassification.Size = New System.Drawing.Size(88, 21)
        Me.cbClassification.TabIndex = 13
        Me.cbClassification.Text = "Quantile"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Dutch801 XBd BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(136, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "---->"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 16)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Symbol Size"
        '
        'nudSimboloFinal
        '
        Me.nudSimboloFinal.Location = New System.Drawing.Point(168, 78)
        Me.nudSimboloFinal.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSimboloFinal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimboloFinal.Name = "nudSimboloFinal"
        Me.nudSimboloFinal.Size = New System.Drawing.Size(40, 20)
        Me.nudSimboloFinal.TabIndex = 12
        Me.nudSimboloFinal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudSimboloInicial
        '
        Me.nudSimboloInicial.Location = New System.Drawing.Point(94, 78)
        Me.nudSimboloInicial.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSimboloInicial.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimboloInicial.Name = "nudSimboloInicial"
        Me.nudSimboloInicial.Size = New System.Drawing.Size(40, 20)
        Me.nudSimboloInicial.TabIndex = 11
        Me.nudSimboloInicial.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Dutch801 XBd BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(136, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "----->"
        '
        'pbCorFinal
        '
        Me.pbCorFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pbCorFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCorFinal.Location = New System.Drawing.Point(173, 49)
        Me.pbCorFinal.Name = "pbCorFinal"
        Me.pbCorFinal.Size = New System.Drawing.Size(32, 16)
        Me.pbCorFinal.TabIndex = 16
        Me.pbCorFinal.TabStop = False
        '
        'pbCorInicial
        '
        Me.pbCorInicial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.pbCorInicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCorInicial.Location = New System.Drawing.Point(94, 49)
        Me.pbCorInicial.Name = "pbCorInicial"
        Me.pbCorInicial.Size = New System.Drawing.Size(32, 16)
        Me.pbCorInicial.TabIndex = 15
        Me.pbCorInicial.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Color Ramp"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Ranges"
        '
        'nudRanges
        '
        Me.nudRanges.Location = New System.Drawing.Point(160, 16)
        Me.nudRanges.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudRanges.Name = "nudRanges"
        Me.nudRanges.Size = New System.Drawing.Size(48, 20)
        Me.nudRanges.TabIndex = 10
        Me.nudRanges.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'gbDot
        '
        Me.gbDot.Controls.Add(Me.tbDotValue)
        Me.gbDot.Controls.Add(Me.Label10)
        Me.gbDot.Controls.Add(Me.pbDotColor)
        Me.gbDot.Controls.Add(Me.Label12)
        Me.gbDot.Controls.Add(Me.Label13)
        Me.gbDot.Controls.Add(Me.nudDotSize)
        Me.gbDot.Location = New System.Drawing.Point(166, 104)
        Me.gbDot.Name = "gbDot"
        Me.gbDot.Size = New System.Drawing.Size(216, 142)
        Me.gbDot.TabIndex = 5
        Me.gbDot.TabStop = False
        '
        'tbDotValue
        '
        Me.tbDotValue.Location = New System.Drawing.Point(104, 24)
        Me.tbDotValue.Name = "tbDotValue"
        Me.tbDotValue.Size = New System.Drawing.Size(96, 20)
        Me.tbDotValue.TabIndex = 14
        Me.tbDotValue.Text = "0"
        Me.tbDotValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Dot Value"
        '
        'pbDotColor
        '
        Me.pbDotColor.BackColor = System.Drawing.Color.Black
        Me.pbDotColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDotColor.Location = New System.Drawing.Point(168, 104)
        Me.pbDotColor.Name = "pbDotColor"
        Me.pbDotColor.Size = New System.Drawing.Size(32, 16)
        Me.pbDotColor.TabIndex = 16
        Me.pbDotColor.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Dot Color"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 16)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Dot Size"
        '
        'nudDotSize
        '
        Me.nudDotSize.Location = New System.Drawing.Point(152, 64)
        Me.nudDotSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudDotSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDotSize.Name = "nudDotSize"
        Me.nudDotSize.Size = New System.Drawing.Size(48, 20)
        Me.nudDotSize.TabIndex = 15
        Me.nudDotSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btStat
        '
        Me.btStat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btStat.Location = New System.Drawing.Point(286, 72)
        Me.btStat.Name = "btStat"
        Me.btStat.Size = New System.Drawing.Size(96, 24)
        Me.btStat.TabIndex = 3
        Me.btStat.Text = "Statistics >>>"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbFields)
        Me.GroupBox3.Controls.Add(Me.lbNumericFields)
        Me.GroupBox3.Controls.Add(Me.tbSum)
        Me.GroupBox3.Controls.Add(Me.lbSum)
        Me.GroupBox3.Controls.Add(Me.tbStdDev)
        Me.GroupBox3.Controls.Add(Me.lbStdDev)
        Me.GroupBox3.Controls.Add(Me.tbMin)
        Me.GroupBox3.Controls.Add(Me.lbMin)
        Me.GroupBox3.Controls.Add(Me.tbMean)
        Me.GroupBox3.Controls.Add(Me.lbMean)
        Me.GroupBox3.Controls.Add(Me.tbMax)
        Me.GroupBox3.Controls.Add(Me.lbMax)
        Me.GroupBox3.Controls.Add(Me.tbCount)
        Me.GroupBox3.Controls.Add(Me.lbCount)
        Me.GroupBox3.Location = New System.Drawing.Point(390, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(190, 238)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Statistic"
        '
        'cbFields
        '
        Me.cbFields.Location = New System.Drawing.Point(72, 13)
        Me.cbFields.Name = "cbFields"
        Me.cbFields.Size = New System.Drawing.Size(112, 21)
        Me.cbFields.TabIndex = 0
        '
        'lbNumericFields
        '
        Me.lbNumericFields.AutoSize = True
        Me.lbNumericFields.Location = New System.Drawing.Point(5, 15)
        Me.lbNumericFields.Name = "lbNumericFields"
        Me.lbNumericFields.Size = New System.Drawing.Size(65, 16)
        Me.lbNumericFields.TabIndex = 14
        Me.lbNumericFields.Text = "Num. Fields"
        '
        'tbSum
        '
        Me.tbSum.BackColor = System.Drawing.Color.White
        Me.tbSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSum.Location = New System.Drawing.Point(72, 212)
        Me.tbSum.Name = "tbSum"
        Me.tbSum.ReadOnly = True
        Me.tbSum.Size = New System.Drawing.Size(112, 20)
        Me.tbSum.TabIndex = 6
        Me.tbSum.Text = ""
        Me.tbSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbSum
        '
        Me.lbSum.AutoSize = True
        Me.lbSum.ForeColor = System.Drawing.Color.Black
        Me.lbSum.Location = New System.Drawing.Point(5, 214)
        Me.lbSum.Name = "lbSum"
        Me.lbSum.Size = New System.Drawing.Size(31, 16)
        Me.lbSum.TabIndex = 10
        Me.lbSum.Text = "Sum:"
        '
        'tbStdDev
        '
        Me.tbStdDev.BackColor = System.Drawing.Color.White
        Me.tbStdDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbStdDev.Location = New System.Drawing.Point(72, 179)
        Me.tbStdDev.Name = "tbStdDev"
        Me.tbStdDev.ReadOnly = True
        Me.tbStdDev.Size = New System.Drawing.Size(112, 20)
        Me.tbStdDev.TabIndex = 5
        Me.tbStdDev.Text = ""
        Me.tbStdDev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbStdDev
        '
        Me.lbStdDev.AutoSize = True
        Me.lbStdDev.ForeColor = System.Drawing.Color.Black
        Me.lbStdDev.Location = New System.Drawing.Point(5, 181)
        Me.lbStdDev.Name = "lbStdDev"
        Me.lbStdDev.Size = New System.Drawing.Size(44, 16)
        Me.lbStdDev.TabIndex = 5
        Me.lbStdDev.Text = "StdDev:"
        '
        'tbMin
        '
        Me.tbMin.BackColor = System.Drawing.Color.White
        Me.tbMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMin.Location = New System.Drawing.Point(72, 146)
        Me.tbMin.Name = "tbMin"
        Me.tbMin.ReadOnly = True
        Me.tbMin.Size = New System.Drawing.Size(112, 20)
        Me.tbMin.TabIndex = 4
        Me.tbMin.Text = ""
        Me.tbMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbMin
        '
        Me.lbMin.AutoSize = True
        Me.lbMin.ForeColor = System.Drawing.Color.Black
        Me.lbMin.Location = New System.Drawing.Point(5, 148)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(26, 16)
        Me.lbMin.TabIndex = 3
        Me.lbMin.Text = "Min:"
        '
        'tbMean
        '
        Me.tbMean.BackColor = System.Drawing.Color.White
        Me.tbMean.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMean.Location = New System.Drawing.Point(72, 113)
        Me.tbMean.Name = "tbMean"
        Me.tbMean.ReadOnly = True
        Me.tbMean.Size = New System.Drawing.Size(112, 20)
        Me.tbMean.TabIndex = 3
        Me.tbMean.Text = ""
        Me.tbMean.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbMean
        '
        Me.lbMean.AutoSize = True
        Me.lbMean.ForeColor = System.Drawing.Color.Black
        Me.lbMean.Location = New System.Drawing.Point(5, 115)
        Me.lbMean.Name = "lbMean"
        Me.lbMean.Size = New System.Drawing.Size(36, 16)
        Me.lbMean.TabIndex = 2
        Me.lbMean.Text = "Mean:"
        '
        'tbMax
        '
        Me.tbMax.BackColor = System.Drawing.Color.White
        Me.tbMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMax.Location = New System.Drawing.Point(72, 80)
        Me.tbMax.Name = "tbMax"
        Me.tbMax.ReadOnly = True
        Me.tbMax.Size = New System.Drawing.Size(112, 20)
        Me.tbMax.TabIndex = 2
        Me.tbMax.Text = ""
        Me.tbMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbMax
        '
        Me.lbMax.AutoSize = True
        Me.lbMax.ForeColor = System.Drawing.Color.Black
        Me.lbMax.Location = New System.Drawing.Point(5, 82)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(29, 16)
        Me.lbMax.TabIndex = 1
        Me.lbMax.Text = "Max:"
        '
        'tbCount
        '
        Me.tbCount.BackColor = System.Drawing.Color.White
        Me.tbCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCount.Location = New System.Drawing.Point(72, 47)
        Me.tbCount.Name = "tbCount"
        Me.tbCount.ReadOnly = True
        Me.tbCount.Size = New System.Drawing.Size(112, 20)
        Me.tbCount.TabIndex = 1
        Me.tbCount.Text = ""
        Me.tbCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbCount
        '
        Me.lbCount.AutoSize = True
        Me.lbCount.ForeColor = System.Drawing.Color.Black
        Me.lbCount.Location = New System.Drawing.Point(5, 49)
        Me.lbCount.Name = "lbCount"
        Me.lbCount.Size = New System.Drawing.Size(38, 16)
        Me.lbCount.TabIndex = 0
        Me.lbCount.Text = "Count:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 16)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Field List"
        '
        'frmTematico
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(386, 310)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btStat)
        Me.Controls.Add(Me.gbDot)
        Me.Controls.Add(Me.gbRange)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxQueryName)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ListBoxFields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTematico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Thematic"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbRange.ResumeLayout(False)
        CType(Me.nudSimboloFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSimboloInicial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDot.ResumeLayout(False)
        CType(Me.nudDotSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
