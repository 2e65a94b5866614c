<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFieldList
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
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lbNome As System.Windows.Forms.Label
    Friend WithEvents cbNome As System.Windows.Forms.ComboBox
    Friend WithEvents cbDescricao As System.Windows.Forms.ComboBox
    Friend WithEvents chCampo As System.Windows.Forms.CheckBox
    Friend WithEvents lbDescricao As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btOK = New System.Windows.Forms.Button
        Me.lbDescricao = New System.Windows.Forms.Label
        Me.lbNome = New System.Windows.Forms.Label
        Me.cbNome = New System.Windows.Forms.ComboBox
        Me.cbDescricao = New System.Windows.Forms.ComboBox
        Me.chCampo = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(288, 96)
        Me.btOK.Name = "btOK"
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        '
        'lbDescricao
        '
        Me.lbDescricao.Location = New System.Drawing.Point(200, 16)
        Me.lbDescricao.Name = "lbDescricao"
        Me.lbDescricao.Size = New System.Drawing.Size(144, 16)
        Me.lbDescricao.TabIndex = 3
        Me.lbDescricao.Text = "Description"
        '
        'lbNome
        '
        Me.lbNome.Location = New System.Drawing.Point(8, 16)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.Size = New System.Drawing.Size(144, 16)
        Me.lbNome.TabIndex = 4
        Me.lbNome.Text = "Name"
        '
        'cbNome
        '
        Me.cbNome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNome.Location = New System.Drawing.Point(8, 33)
        Me.cbNome.Name = "cbNome"
        Me.cbNome.Size = New System.Drawing.Size(168, 21)
        Me.cbNome.TabIndex = 5
        '
        'cbDescricao
        '
        Me.cbDescricao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDescricao.Location = New System.Drawing.Point(200, 33)
        Me.cbDescricao.Name = "cbDescricao"
        Me.cbDescricao.Size = New System.Drawing.Size(168, 21)
        Me.cbDescricao.TabIndex = 6
        '
        'chCampo
        '
        Me.chCampo.Location = New System.Drawing.Point(208, 68)
        Me.chCampo.Name = "chCampo"
        Me.chCampo.Size = New System.Drawing.Size(144, 16)
        Me.chCampo.TabIndex = 7
        Me.chCampo.Text = "Include field name"
        '
        'frmFieldList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(378, 128)
        Me.Controls.Add(Me.chCampo)
        Me.Controls.Add(Me.cbDescricao)
        Me.Controls.Add(Me.cbNome)
        Me.Controls.Add(Me.lbNome)
        Me.Controls.Add(Me.lbDescricao)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFieldList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select name and description fields"
        Me.ResumeLayout(False)

    End Sub

End Class
