Partial Class frmConexoes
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
    Friend WithEvents ListBoxFolders As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ListBoxFile As System.Windows.Forms.ListBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConexoes))
        Me.ListBoxFolders = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ListBoxFile = New System.Windows.Forms.ListBox
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListBoxFolders
        '
        Me.ListBoxFolders.Location = New System.Drawing.Point(8, 24)
        Me.ListBoxFolders.Name = "ListBoxFolders"
        Me.ListBoxFolders.Size = New System.Drawing.Size(224, 134)
        Me.ListBoxFolders.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Connections :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Feature :"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(8, 336)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 22)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(160, 336)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 22)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "&Cancel"
        '
        'ListBoxFile
        '
        Me.ListBoxFile.HorizontalScrollbar = True
        Me.ListBoxFile.Location = New System.Drawing.Point(8, 176)
        Me.ListBoxFile.Name = "ListBoxFile"
        Me.ListBoxFile.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxFile.Size = New System.Drawing.Size(224, 147)
        Me.ListBoxFile.TabIndex = 2
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(84, 336)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(72, 22)
        Me.ButtonApply.TabIndex = 4
        Me.ButtonApply.Text = "&Apply"
        '
        'frmConexoes
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(240, 366)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.ListBoxFile)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBoxFolders)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConexoes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Map"
        Me.ResumeLayout(False)

    End Sub

End Class
