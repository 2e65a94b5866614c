<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents btBrowse As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents cbPrinttoFile As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tbFile As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pd As System.Windows.Forms.PrintDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pdoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents lbPrinter As System.Windows.Forms.Label
    Friend WithEvents lsbPrinter As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrint))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbPrinttoFile = New System.Windows.Forms.CheckBox
        Me.tbFile = New System.Windows.Forms.TextBox
        Me.btBrowse = New System.Windows.Forms.Button
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.pd = New System.Windows.Forms.PrintDialog
        Me.pdoc = New System.Drawing.Printing.PrintDocument
        Me.lsbPrinter = New System.Windows.Forms.ListBox
        Me.lbPrinter = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button1.Location = New System.Drawing.Point(328, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 22)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&OK"
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(408, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 22)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "&Cancel"
        '
        'RadioButton1
        '
        Me.RadioButton1.Image = CType(resources.GetObject("RadioButton1.Image"), System.Drawing.Image)
        Me.RadioButton1.Location = New System.Drawing.Point(160, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 35)
        Me.RadioButton1.TabIndex = 1
        '
        'RadioButton2
        '
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Image = CType(resources.GetObject("RadioButton2.Image"), System.Drawing.Image)
        Me.RadioButton2.Location = New System.Drawing.Point(40, 14)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 35)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Orientation"
        '
        'cbPrinttoFile
        '
        Me.cbPrinttoFile.Location = New System.Drawing.Point(8, 8)
        Me.cbPrinttoFile.Name = "cbPrinttoFile"
        Me.cbPrinttoFile.Size = New System.Drawing.Size(272, 24)
        Me.cbPrinttoFile.TabIndex = 1
        Me.cbPrinttoFile.Text = "Print to File"
        '
        'tbFile
        '
        Me.tbFile.Enabled = False
        Me.tbFile.Location = New System.Drawing.Point(8, 36)
        Me.tbFile.Name = "tbFile"
        Me.tbFile.Size = New System.Drawing.Size(200, 20)
        Me.tbFile.TabIndex = 2
        Me.tbFile.Text = "C:\New.prn"
        '
        'btBrowse
        '
        Me.btBrowse.Enabled = False
        Me.btBrowse.Location = New System.Drawing.Point(208, 35)
        Me.btBrowse.Name = "btBrowse"
        Me.btBrowse.Size = New System.Drawing.Size(72, 22)
        Me.btBrowse.TabIndex = 3
        Me.btBrowse.Text = "Browse"
        '
        'sfd
        '
        Me.sfd.DefaultExt = "prn"
        Me.sfd.FileName = "New"
        Me.sfd.Filter = "Print Files (*.prn)|*.prn"
        Me.sfd.RestoreDirectory = True
        Me.sfd.Title = "Print to File"
        '
        'pd
        '
        Me.pd.Document = Me.pdoc
        Me.pd.ShowNetwork = False
        '
        'lsbPrinter
        '
        Me.lsbPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbPrinter.Location = New System.Drawing.Point(304, 28)
        Me.lsbPrinter.Name = "lsbPrinter"
        Me.lsbPrinter.Size = New System.Drawing.Size(176, 108)
        Me.lsbPrinter.TabIndex = 8
        '
        'lbPrinter
        '
        Me.lbPrinter.AutoSize = True
        Me.lbPrinter.Location = New System.Drawing.Point(304, 8)
        Me.lbPrinter.Name = "lbPrinter"
        Me.lbPrinter.Size = New System.Drawing.Size(72, 16)
        Me.lbPrinter.TabIndex = 9
        Me.lbPrinter.Text = "Select Printer"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btBrowse)
        Me.GroupBox2.Controls.Add(Me.cbPrinttoFile)
        Me.GroupBox2.Controls.Add(Me.tbFile)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(288, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'frmPrint
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.lbPrinter)
        Me.Controls.Add(Me.lsbPrinter)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(494, 200)
        Me.Name = "frmPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Vectorial"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
