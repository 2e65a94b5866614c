Partial Class frmLabel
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
    Friend WithEvents CheckBoxAllow As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSplined As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxFlip As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents TextBoxRotation As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents rtbFont As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckBoxScaleDependent As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBottomLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBottomCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBottomRight As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLabel))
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButtonBottomRight = New System.Windows.Forms.RadioButton
        Me.RadioButtonCenterCenter = New System.Windows.Forms.RadioButton
        Me.RadioButtonCenterLeft = New System.Windows.Forms.RadioButton
        Me.RadioButtonCenterRight = New System.Windows.Forms.RadioButton
        Me.RadioButtonBottomLeft = New System.Windows.Forms.RadioButton
        Me.RadioButtonBottomCenter = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButtonTopRight = New System.Windows.Forms.RadioButton
        Me.RadioButtonTopCenter = New System.Windows.Forms.RadioButton
        Me.RadioButtonTopLeft = New System.Windows.Forms.RadioButton
        Me.TextBoxRotation = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckBoxAllow = New System.Windows.Forms.CheckBox
        Me.CheckBoxScaleDependent = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudSize = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBoxFlip = New System.Windows.Forms.CheckBox
        Me.CheckBoxSplined = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.rtbFont = New System.Windows.Forms.RichTextBox
        Me.ButtonFont = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxFields
        '
        Me.ListBoxFields.Location = New System.Drawing.Point(8, 30)
        Me.ListBoxFields.Name = "ListBoxFields"
        Me.ListBoxFields.Size = New System.Drawing.Size(176, 173)
        Me.ListBoxFields.TabIndex = 0
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(320, 363)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 22)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(400, 363)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 22)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        '
        'ComboBoxConection
        '
        Me.ComboBoxConection.Location = New System.Drawing.Point(8, 24)
        Me.ComboBoxConection.Name = "ComboBoxConection"
        Me.ComboBoxConection.Size = New System.Drawing.Size(208, 21)
        Me.ComboBoxConection.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(232, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Feature"
        '
        'ComboBoxLayers
        '
        Me.ComboBoxLayers.Location = New System.Drawing.Point(232, 24)
        Me.ComboBoxLayers.Name = "ComboBoxLayers"
        Me.ComboBoxLayers.Size = New System.Drawing.Size(224, 21)
        Me.ComboBoxLayers.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBoxConection)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBoxLayers)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 56)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Connection"
        '
        'TextBoxQueryName
        '
        Me.TextBoxQueryName.Location = New System.Drawing.Point(112, 336)
        Me.TextBoxQueryName.Name = "TextBoxQueryName"
        Me.TextBoxQueryName.Size = New System.Drawing.Size(360, 20)
        Me.TextBoxQueryName.TabIndex = 3
        Me.TextBoxQueryName.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.rtbFont)
        Me.GroupBox1.Controls.Add(Me.ButtonFont)
        Me.GroupBox1.Controls.Add(Me.ListBoxFields)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 272)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 16)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Font"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.GroupBox3)
        Me.GroupBox6.Controls.Add(Me.TextBoxRotation)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.TrackBar1)
        Me.GroupBox6.Location = New System.Drawing.Point(192, 72)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 112)
        Me.GroupBox6.TabIndex = 44
        Me.GroupBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Alignment"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButtonBottomRight)
        Me.GroupBox3.Controls.Add(Me.RadioButtonCenterCenter)
        Me.GroupBox3.Controls.Add(Me.RadioButtonCenterLeft)
        Me.GroupBox3.Controls.Add(Me.RadioButtonCenterRight)
        Me.GroupBox3.Controls.Add(Me.RadioButtonBottomLeft)
        Me.GroupBox3.Controls.Add(Me.RadioButtonBottomCenter)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButtonTopRight)
        Me.GroupBox3.Controls.Add(Me.RadioButtonTopCenter)
        Me.GroupBox3.Controls.Add(Me.RadioButtonTopLeft)
        Me.GroupBox3.Location = New System.Drawing.Point(176, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(72, 72)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'RadioButtonBottomRight
        '
        Me.RadioButtonBottomRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomRight.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomRight.Location = New System.Drawing.Point(47, 50)
        Me.RadioButtonBottomRight.Name = "RadioButtonBottomRight"
        Me.RadioButtonBottomRight.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomRight.TabIndex = 9
        '
        'RadioButtonCenterCenter
        '
        Me.RadioButtonCenterCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterCenter.Location = New System.Drawing.Point(27, 30)
        Me.RadioButtonCenterCenter.Name = "RadioButtonCenterCenter"
        Me.RadioButtonCenterCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterCenter.TabIndex = 5
        '
        'RadioButtonCenterLeft
        '
        Me.RadioButtonCenterLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterLeft.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterLeft.Location = New System.Drawing.Point(7, 30)
        Me.RadioButtonCenterLeft.Name = "RadioButtonCenterLeft"
        Me.RadioButtonCenterLeft.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterLeft.TabIndex = 4
        '
        'RadioButtonCenterRight
        '
        Me.RadioButtonCenterRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterRight.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterRight.Location = New System.Drawing.Point(47, 30)
        Me.RadioButtonCenterRight.Name = "RadioButtonCenterRight"
        Me.RadioButtonCenterRight.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterRight.TabIndex = 6
        '
        'RadioButtonBottomLeft
        '
        Me.RadioButtonBottomLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomLeft.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomLeft.Location = New System.Drawing.Point(7, 50)
        Me.RadioButtonBottomLeft.Name = "RadioButtonBottomLeft"
        Me.RadioButtonBottomLeft.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomLeft.TabIndex = 7
        '
        'RadioButtonBottomCenter
        '
        Me.RadioButtonBottomCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomCenter.Location = New System.Drawing.Point(27, 50)
        Me.RadioButtonBottomCenter.Name = "RadioButtonBottomCenter"
        Me.RadioButtonBottomCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomCenter.TabIndex = 8
        '
        'RadioButton4
        '
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.BackColor = System.Drawing.Color.Blue
        Me.RadioButton4.Location = New System.Drawing.Point(7, 50)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton4.TabIndex = 38
        '
        'RadioButtonTopRight
        '
        Me.RadioButtonTopRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonTopRight.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonTopRight.Location = New System.Drawing.Point(47, 10)
        Me.RadioButtonTopRight.Name = "RadioButtonTopRight"
        Me.RadioButtonTopRight.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonTopRight.TabIndex = 3
        '
        'RadioButtonTopCenter
        '
        Me.RadioButtonTopCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonTopCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonTopCenter.Location = New System.Drawing.Point(27, 10)
        Me.RadioButtonTopCenter.Name = "RadioButtonTopCenter"
        Me.RadioButtonTopCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonTopCenter.TabIndex = 2
        '
        'RadioButtonTopLeft
        '
        Me.RadioButtonTopLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonTopLeft.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonTopLeft.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButtonTopLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonTopLeft.Location = New System.Drawing.Point(7, 10)
        Me.RadioButtonTopLeft.Name = "RadioButtonTopLeft"
        Me.RadioButtonTopLeft.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonTopLeft.TabIndex = 1
        '
        'TextBoxRotation
        '
        Me.TextBoxRotation.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRotation.Location = New System.Drawing.Point(96, 32)
        Me.TextBoxRotation.Name = "TextBoxRotation"
        Me.TextBoxRotation.ReadOnly = True
        Me.TextBoxRotation.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxRotation.TabIndex = 32
        Me.TextBoxRotation.TabStop = False
        Me.TextBoxRotation.Text = "0"
        Me.TextBoxRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(32, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Rotation"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(8, 48)
        Me.TrackBar1.Maximum = 360
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(152, 45)
        Me.TrackBar1.TabIndex = 1
        Me.TrackBar1.TickFrequency = 15
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBoxAllow)
        Me.GroupBox5.Controls.Add(Me.CheckBoxScaleDependent)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.nudSize)
        Me.GroupBox5.Location = New System.Drawing.Point(192, 184)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 80)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        '
        'CheckBoxAllow
        '
        Me.CheckBoxAllow.Location = New System.Drawing.Point(8, 13)
        Me.CheckBoxAllow.Name = "CheckBoxAllow"
        Me.CheckBoxAllow.Size = New System.Drawing.Size(248, 16)
        Me.CheckBoxAllow.TabIndex = 4
        Me.CheckBoxAllow.Text = "Allow Duplicate"
        '
        'CheckBoxScaleDependent
        '
        Me.CheckBoxScaleDependent.Location = New System.Drawing.Point(8, 34)
        Me.CheckBoxScaleDependent.Name = "CheckBoxScaleDependent"
        Me.CheckBoxScaleDependent.Size = New System.Drawing.Size(248, 16)
        Me.CheckBoxScaleDependent.TabIndex = 5
        Me.CheckBoxScaleDependent.Text = "Scale Dependent"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Size"
        '
        'nudSize
        '
        Me.nudSize.DecimalPlaces = 6
        Me.nudSize.Enabled = False
        Me.nudSize.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSize.Location = New System.Drawing.Point(184, 54)
        Me.nudSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSize.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.nudSize.Name = "nudSize"
        Me.nudSize.Size = New System.Drawing.Size(72, 20)
        Me.nudSize.TabIndex = 6
        Me.nudSize.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBoxFlip)
        Me.GroupBox4.Controls.Add(Me.CheckBoxSplined)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 56)
        Me.GroupBox4.TabIndex = 42
        Me.GroupBox4.TabStop = False
        '
        'CheckBoxFlip
        '
        Me.CheckBoxFlip.Location = New System.Drawing.Point(8, 14)
        Me.CheckBoxFlip.Name = "CheckBoxFlip"
        Me.CheckBoxFlip.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxFlip.TabIndex = 7
        Me.CheckBoxFlip.Text = "Flip"
        '
        'CheckBoxSplined
        '
        Me.CheckBoxSplined.Location = New System.Drawing.Point(8, 35)
        Me.CheckBoxSplined.Name = "CheckBoxSplined"
        Me.CheckBoxSplined.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxSplined.TabIndex = 8
        Me.CheckBoxSplined.Text = "Splined Text"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Fields"
        '
        'rtbFont
        '
        Me.rtbFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbFont.Location = New System.Drawing.Point(192, 30)
        Me.rtbFont.Name = "rtbFont"
        Me.rtbFont.ReadOnly = True
        Me.rtbFont.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbFont.Size = New System.Drawing.Size(216, 40)
        Me.rtbFont.TabIndex = 35
        Me.rtbFont.TabStop = False
        Me.rtbFont.Text = ""
        '
        'ButtonFont
        '
        Me.ButtonFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFont.Location = New System.Drawing.Point(416, 30)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(40, 40)
        Me.ButtonFont.TabIndex = 2
        Me.ButtonFont.Text = "A"
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontDialog1.ShowApply = True
        Me.FontDialog1.ShowColor = True
        '
        'frmLabel
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(480, 392)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxQueryName)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLabel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Label"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
