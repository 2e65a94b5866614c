Partial Class frmEditLabel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonBottomRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCenterRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBottomLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBottomCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTopLeft As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxScaleDependent As System.Windows.Forms.CheckBox
    Friend WithEvents rtbFont As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRotation As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents CheckBoxFlip As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSplined As System.Windows.Forms.CheckBox
    Friend WithEvents ListBoxFields As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxAllow As System.Windows.Forms.CheckBox
    Friend WithEvents LabelNome As System.Windows.Forms.Label
    Friend WithEvents PanelNome As System.Windows.Forms.Panel
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents nudSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btApply As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEditLabel))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxRotation = New System.Windows.Forms.TextBox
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nudSize = New System.Windows.Forms.NumericUpDown
        Me.CheckBoxAllow = New System.Windows.Forms.CheckBox
        Me.CheckBoxScaleDependent = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxFlip = New System.Windows.Forms.CheckBox
        Me.CheckBoxSplined = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.rtbFont = New System.Windows.Forms.RichTextBox
        Me.ButtonFont = New System.Windows.Forms.Button
        Me.ListBoxFields = New System.Windows.Forms.ListBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.PanelNome = New System.Windows.Forms.Panel
        Me.LabelNome = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.btApply = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.PanelNome.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.rtbFont)
        Me.GroupBox1.Controls.Add(Me.ButtonFont)
        Me.GroupBox1.Controls.Add(Me.ListBoxFields)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 272)
        Me.GroupBox1.TabIndex = 0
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
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.TrackBar1)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TextBoxRotation)
        Me.GroupBox5.Controls.Add(Me.GroupBox3)
        Me.GroupBox5.Location = New System.Drawing.Point(192, 72)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 112)
        Me.GroupBox5.TabIndex = 44
        Me.GroupBox5.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Alignment"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(32, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Rotation"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxRotation
        '
        Me.TextBoxRotation.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRotation.Location = New System.Drawing.Point(96, 24)
        Me.TextBoxRotation.Name = "TextBoxRotation"
        Me.TextBoxRotation.ReadOnly = True
        Me.TextBoxRotation.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxRotation.TabIndex = 32
        Me.TextBoxRotation.TabStop = False
        Me.TextBoxRotation.Text = "0"
        Me.TextBoxRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'RadioButtonBottomRight
        '
        Me.RadioButtonBottomRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomRight.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomRight.Location = New System.Drawing.Point(47, 50)
        Me.RadioButtonBottomRight.Name = "RadioButtonBottomRight"
        Me.RadioButtonBottomRight.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomRight.TabIndex = 8
        '
        'RadioButtonCenterCenter
        '
        Me.RadioButtonCenterCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterCenter.Location = New System.Drawing.Point(27, 30)
        Me.RadioButtonCenterCenter.Name = "RadioButtonCenterCenter"
        Me.RadioButtonCenterCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterCenter.TabIndex = 4
        '
        'RadioButtonCenterLeft
        '
        Me.RadioButtonCenterLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterLeft.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterLeft.Location = New System.Drawing.Point(7, 30)
        Me.RadioButtonCenterLeft.Name = "RadioButtonCenterLeft"
        Me.RadioButtonCenterLeft.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterLeft.TabIndex = 3
        '
        'RadioButtonCenterRight
        '
        Me.RadioButtonCenterRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonCenterRight.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonCenterRight.Location = New System.Drawing.Point(47, 30)
        Me.RadioButtonCenterRight.Name = "RadioButtonCenterRight"
        Me.RadioButtonCenterRight.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonCenterRight.TabIndex = 5
        '
        'RadioButtonBottomLeft
        '
        Me.RadioButtonBottomLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomLeft.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomLeft.Location = New System.Drawing.Point(7, 50)
        Me.RadioButtonBottomLeft.Name = "RadioButtonBottomLeft"
        Me.RadioButtonBottomLeft.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomLeft.TabIndex = 6
        '
        'RadioButtonBottomCenter
        '
        Me.RadioButtonBottomCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonBottomCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonBottomCenter.Location = New System.Drawing.Point(27, 50)
        Me.RadioButtonBottomCenter.Name = "RadioButtonBottomCenter"
        Me.RadioButtonBottomCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonBottomCenter.TabIndex = 7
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
        Me.RadioButtonTopRight.TabIndex = 2
        '
        'RadioButtonTopCenter
        '
        Me.RadioButtonTopCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonTopCenter.BackColor = System.Drawing.Color.Blue
        Me.RadioButtonTopCenter.Location = New System.Drawing.Point(27, 10)
        Me.RadioButtonTopCenter.Name = "RadioButtonTopCenter"
        Me.RadioButtonTopCenter.Size = New System.Drawing.Size(16, 16)
        Me.RadioButtonTopCenter.TabIndex = 1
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
        Me.RadioButtonTopLeft.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudSize)
        Me.GroupBox4.Controls.Add(Me.CheckBoxAllow)
        Me.GroupBox4.Controls.Add(Me.CheckBoxScaleDependent)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(192, 184)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(264, 80)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        '
        'nudSize
        '
        Me.nudSize.DecimalPlaces = 6
        Me.nudSize.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSize.Location = New System.Drawing.Point(184, 52)
        Me.nudSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudSize.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.nudSize.Name = "nudSize"
        Me.nudSize.Size = New System.Drawing.Size(72, 20)
        Me.nudSize.TabIndex = 7
        Me.nudSize.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        '
        'CheckBoxAllow
        '
        Me.CheckBoxAllow.Location = New System.Drawing.Point(8, 8)
        Me.CheckBoxAllow.Name = "CheckBoxAllow"
        Me.CheckBoxAllow.Size = New System.Drawing.Size(248, 24)
        Me.CheckBoxAllow.TabIndex = 5
        Me.CheckBoxAllow.Text = "Allow Duplicate"
        '
        'CheckBoxScaleDependent
        '
        Me.CheckBoxScaleDependent.Location = New System.Drawing.Point(8, 32)
        Me.CheckBoxScaleDependent.Name = "CheckBoxScaleDependent"
        Me.CheckBoxScaleDependent.Size = New System.Drawing.Size(248, 24)
        Me.CheckBoxScaleDependent.TabIndex = 6
        Me.CheckBoxScaleDependent.Text = "Scale Dependent"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(32, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Size"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxFlip)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSplined)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 56)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxFlip
        '
        Me.CheckBoxFlip.Location = New System.Drawing.Point(8, 8)
        Me.CheckBoxFlip.Name = "CheckBoxFlip"
        Me.CheckBoxFlip.Size = New System.Drawing.Size(160, 24)
        Me.CheckBoxFlip.TabIndex = 8
        Me.CheckBoxFlip.Text = "Flip"
        '
        'CheckBoxSplined
        '
        Me.CheckBoxSplined.Location = New System.Drawing.Point(8, 34)
        Me.CheckBoxSplined.Name = "CheckBoxSplined"
        Me.CheckBoxSplined.Size = New System.Drawing.Size(160, 16)
        Me.CheckBoxSplined.TabIndex = 9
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
        Me.rtbFont.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbFont.Location = New System.Drawing.Point(192, 32)
        Me.rtbFont.Name = "rtbFont"
        Me.rtbFont.ReadOnly = True
        Me.rtbFont.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbFont.Size = New System.Drawing.Size(208, 40)
        Me.rtbFont.TabIndex = 2
        Me.rtbFont.Text = ""
        '
        'ButtonFont
        '
        Me.ButtonFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFont.Location = New System.Drawing.Point(408, 32)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(43, 40)
        Me.ButtonFont.TabIndex = 3
        Me.ButtonFont.Text = "A"
        '
        'ListBoxFields
        '
        Me.ListBoxFields.Location = New System.Drawing.Point(8, 30)
        Me.ListBoxFields.Name = "ListBoxFields"
        Me.ListBoxFields.Size = New System.Drawing.Size(176, 173)
        Me.ListBoxFields.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(400, 296)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 22)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(240, 296)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 22)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        '
        'PanelNome
        '
        Me.PanelNome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelNome.Controls.Add(Me.LabelNome)
        Me.PanelNome.Location = New System.Drawing.Point(8, 283)
        Me.PanelNome.Name = "PanelNome"
        Me.PanelNome.Size = New System.Drawing.Size(224, 40)
        Me.PanelNome.TabIndex = 21
        '
        'LabelNome
        '
        Me.LabelNome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelNome.Location = New System.Drawing.Point(0, 0)
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Size = New System.Drawing.Size(220, 36)
        Me.LabelNome.TabIndex = 0
        Me.LabelNome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.ShowColor = True
        '
        'btApply
        '
        Me.btApply.Location = New System.Drawing.Point(320, 296)
        Me.btApply.Name = "btApply"
        Me.btApply.Size = New System.Drawing.Size(72, 22)
        Me.btApply.TabIndex = 22
        Me.btApply.Text = "Apply"
        '
        'frmEditLabel
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(480, 328)
        Me.Controls.Add(Me.btApply)
        Me.Controls.Add(Me.PanelNome)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditLabel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Properties"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nudSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelNome.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
