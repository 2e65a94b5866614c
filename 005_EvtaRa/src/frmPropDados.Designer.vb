Partial Class frmPropDados
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents ch As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tb1 As System.Windows.Forms.TabPage
    Friend WithEvents tp2 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btPic As System.Windows.Forms.Button
    Friend WithEvents lbxStilos As System.Windows.Forms.ListBox
    Friend WithEvents lbColunas As System.Windows.Forms.Label
    Friend WithEvents btApply As System.Windows.Forms.Button
    Friend WithEvents cbReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cbColumnHeader As System.Windows.Forms.CheckBox
    Friend WithEvents cbRowHeader As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropDados))
        Me.cbReadOnly = New System.Windows.Forms.CheckBox
        Me.btOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbRowHeader = New System.Windows.Forms.CheckBox
        Me.cbColumnHeader = New System.Windows.Forms.CheckBox
        Me.btCancel = New System.Windows.Forms.Button
        Me.ch = New System.Windows.Forms.CheckedListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tb1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbColunas = New System.Windows.Forms.Label
        Me.tp2 = New System.Windows.Forms.TabPage
        Me.btPic = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbxStilos = New System.Windows.Forms.ListBox
        Me.btApply = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tb1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbReadOnly
        '
        Me.cbReadOnly.Location = New System.Drawing.Point(16, 16)
        Me.cbReadOnly.Name = "cbReadOnly"
        Me.cbReadOnly.Size = New System.Drawing.Size(104, 16)
        Me.cbReadOnly.TabIndex = 0
        Me.cbReadOnly.Text = "Read Only"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(128, 192)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbRowHeader)
        Me.GroupBox1.Controls.Add(Me.cbColumnHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Header"
        '
        'cbRowHeader
        '
        Me.cbRowHeader.Location = New System.Drawing.Point(16, 58)
        Me.cbRowHeader.Name = "cbRowHeader"
        Me.cbRowHeader.Size = New System.Drawing.Size(136, 16)
        Me.cbRowHeader.TabIndex = 2
        Me.cbRowHeader.Text = "Row"
        '
        'cbColumnHeader
        '
        Me.cbColumnHeader.Location = New System.Drawing.Point(16, 26)
        Me.cbColumnHeader.Name = "cbColumnHeader"
        Me.cbColumnHeader.Size = New System.Drawing.Size(128, 16)
        Me.cbColumnHeader.TabIndex = 1
        Me.cbColumnHeader.Text = "Column"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(288, 192)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Cancel"
        '
        'ch
        '
        Me.ch.Location = New System.Drawing.Point(176, 24)
        Me.ch.Name = "ch"
        Me.ch.Size = New System.Drawing.Size(176, 124)
        Me.ch.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tb1)
        Me.TabControl1.Controls.Add(Me.tp2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(368, 184)
        Me.TabControl1.TabIndex = 5
        '
        'tb1
        '
        Me.tb1.Controls.Add(Me.GroupBox2)
        Me.tb1.Controls.Add(Me.lbColunas)
        Me.tb1.Controls.Add(Me.ch)
        Me.tb1.Controls.Add(Me.GroupBox1)
        Me.tb1.Location = New System.Drawing.Point(4, 22)
        Me.tb1.Name = "tb1"
        Me.tb1.Size = New System.Drawing.Size(360, 158)
        Me.tb1.TabIndex = 0
        Me.tb1.Text = "Grid"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbReadOnly)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(160, 40)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'lbColunas
        '
        Me.lbColunas.AutoSize = True
        Me.lbColunas.Location = New System.Drawing.Point(176, 8)
        Me.lbColunas.Name = "lbColunas"
        Me.lbColunas.Size = New System.Drawing.Size(71, 16)
        Me.lbColunas.TabIndex = 5
        Me.lbColunas.Text = "Visible Fields"
        '
        'tp2
        '
        Me.tp2.Controls.Add(Me.btPic)
        Me.tp2.Controls.Add(Me.lbxStilos)
        Me.tp2.Location = New System.Drawing.Point(4, 22)
        Me.tp2.Name = "tp2"
        Me.tp2.Size = New System.Drawing.Size(360, 158)
        Me.tp2.TabIndex = 1
        Me.tp2.Text = "Style"
        '
        'btPic
        '
        Me.btPic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPic.ImageIndex = 0
        Me.btPic.ImageList = Me.ImageList1
        Me.btPic.Location = New System.Drawing.Point(153, 16)
        Me.btPic.Name = "btPic"
        Me.btPic.Size = New System.Drawing.Size(200, 120)
        Me.btPic.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(200, 120)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lbxStilos
        '
        Me.lbxStilos.Items.AddRange(New Object() {"Default", "Professional", "Classic", "Colorful"})
        Me.lbxStilos.Location = New System.Drawing.Point(8, 16)
        Me.lbxStilos.Name = "lbxStilos"
        Me.lbxStilos.Size = New System.Drawing.Size(136, 121)
        Me.lbxStilos.TabIndex = 0
        '
        'btApply
        '
        Me.btApply.Location = New System.Drawing.Point(208, 192)
        Me.btApply.Name = "btApply"
        Me.btApply.Size = New System.Drawing.Size(72, 22)
        Me.btApply.TabIndex = 6
        Me.btApply.Text = "Apply"
        '
        'frmPropDados
        '
        Me.AcceptButton = Me.btOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(370, 222)
        Me.Controls.Add(Me.btApply)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropDados"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Window Properties"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tb1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
