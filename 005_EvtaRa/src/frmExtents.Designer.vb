Option Strict Off
Option Explicit On
Partial Class frmExtents
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExtents))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lbList = New System.Windows.Forms.Label
        Me.gbValues = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbDegrees = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtLeft = New System.Windows.Forms.TextBox
        Me.txtBottom = New System.Windows.Forms.TextBox
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.txtRight = New System.Windows.Forms.TextBox
        Me.listExtents = New System.Windows.Forms.ListBox
        Me.btVisualizare = New System.Windows.Forms.Button
        Me.btRemove = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.gbValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbList)
        Me.GroupBox3.Controls.Add(Me.gbValues)
        Me.GroupBox3.Controls.Add(Me.listExtents)
        Me.GroupBox3.Controls.Add(Me.btVisualizare)
        Me.GroupBox3.Controls.Add(Me.btRemove)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 192)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'lbList
        '
        Me.lbList.AutoSize = True
        Me.lbList.Location = New System.Drawing.Point(8, 8)
        Me.lbList.Name = "lbList"
        Me.lbList.Size = New System.Drawing.Size(22, 16)
        Me.lbList.TabIndex = 22
        Me.lbList.Text = "List"
        '
        'gbValues
        '
        Me.gbValues.Controls.Add(Me.Label14)
        Me.gbValues.Controls.Add(Me.Label13)
        Me.gbValues.Controls.Add(Me.Label12)
        Me.gbValues.Controls.Add(Me.Label10)
        Me.gbValues.Controls.Add(Me.Label4)
        Me.gbValues.Controls.Add(Me.Label11)
        Me.gbValues.Controls.Add(Me.Label7)
        Me.gbValues.Controls.Add(Me.Label8)
        Me.gbValues.Controls.Add(Me.Label9)
        Me.gbValues.Controls.Add(Me.Label6)
        Me.gbValues.Controls.Add(Me.Label5)
        Me.gbValues.Controls.Add(Me.Label3)
        Me.gbValues.Controls.Add(Me.lbDegrees)
        Me.gbValues.Controls.Add(Me.PictureBox1)
        Me.gbValues.Controls.Add(Me.txtLeft)
        Me.gbValues.Controls.Add(Me.txtBottom)
        Me.gbValues.Controls.Add(Me.txtTop)
        Me.gbValues.Controls.Add(Me.txtRight)
        Me.gbValues.Location = New System.Drawing.Point(160, 8)
        Me.gbValues.Name = "gbValues"
        Me.gbValues.Size = New System.Drawing.Size(200, 144)
        Me.gbValues.TabIndex = 8
        Me.gbValues.TabStop = False
        Me.gbValues.Text = "Values"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(134, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(2, 8)
        Me.Label14.TabIndex = 36
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(64, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(2, 8)
        Me.Label13.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(135, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(2, 8)
        Me.Label12.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(64, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(2, 8)
        Me.Label10.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(64, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 2)
        Me.Label4.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(64, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 2)
        Me.Label11.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(138, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(8, 2)
        Me.Label7.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(138, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(8, 2)
        Me.Label8.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(138, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(2, 62)
        Me.Label9.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(55, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 2)
        Me.Label6.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(55, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 2)
        Me.Label5.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(61, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(2, 62)
        Me.Label3.TabIndex = 22
        '
        'lbDegrees
        '
        Me.lbDegrees.AutoSize = True
        Me.lbDegrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDegrees.Location = New System.Drawing.Point(72, 128)
        Me.lbDegrees.Name = "lbDegrees"
        Me.lbDegrees.Size = New System.Drawing.Size(75, 14)
        Me.lbDegrees.TabIndex = 21
        Me.lbDegrees.Text = "Decimal Degrees"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(65, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 64)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'txtLeft
        '
        Me.txtLeft.BackColor = System.Drawing.Color.White
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLeft.Location = New System.Drawing.Point(8, 61)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.ReadOnly = True
        Me.txtLeft.Size = New System.Drawing.Size(50, 13)
        Me.txtLeft.TabIndex = 5
        Me.txtLeft.Text = ""
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottom
        '
        Me.txtBottom.BackColor = System.Drawing.Color.White
        Me.txtBottom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBottom.Location = New System.Drawing.Point(75, 106)
        Me.txtBottom.Name = "txtBottom"
        Me.txtBottom.ReadOnly = True
        Me.txtBottom.Size = New System.Drawing.Size(50, 13)
        Me.txtBottom.TabIndex = 4
        Me.txtBottom.Text = ""
        Me.txtBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTop
        '
        Me.txtTop.BackColor = System.Drawing.Color.White
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTop.Location = New System.Drawing.Point(75, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.ReadOnly = True
        Me.txtTop.Size = New System.Drawing.Size(50, 13)
        Me.txtTop.TabIndex = 3
        Me.txtTop.Text = ""
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRight
        '
        Me.txtRight.BackColor = System.Drawing.Color.White
        Me.txtRight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRight.Location = New System.Drawing.Point(143, 61)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.ReadOnly = True
        Me.txtRight.Size = New System.Drawing.Size(50, 13)
        Me.txtRight.TabIndex = 6
        Me.txtRight.Text = ""
        Me.txtRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'listExtents
        '
        Me.listExtents.Location = New System.Drawing.Point(8, 24)
        Me.listExtents.Name = "listExtents"
        Me.listExtents.Size = New System.Drawing.Size(144, 160)
        Me.listExtents.TabIndex = 0
        '
        'btVisualizare
        '
        Me.btVisualizare.Location = New System.Drawing.Point(288, 162)
        Me.btVisualizare.Name = "btVisualizare"
        Me.btVisualizare.Size = New System.Drawing.Size(72, 22)
        Me.btVisualizare.TabIndex = 2
        Me.btVisualizare.Text = "View"
        '
        'btRemove
        '
        Me.btRemove.Location = New System.Drawing.Point(208, 162)
        Me.btRemove.Name = "btRemove"
        Me.btRemove.Size = New System.Drawing.Size(72, 22)
        Me.btRemove.TabIndex = 1
        Me.btRemove.Text = "Remove"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(292, 197)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 22)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Close"
        '
        'frmExtents
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(376, 224)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExtents"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Map Extents Manager"
        Me.GroupBox3.ResumeLayout(False)
        Me.gbValues.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btRemove As System.Windows.Forms.Button
    Friend WithEvents listExtents As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtRight As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btVisualizare As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbList As System.Windows.Forms.Label
    Friend WithEvents gbValues As System.Windows.Forms.GroupBox
    Friend WithEvents lbDegrees As System.Windows.Forms.Label
#End Region
End Class
