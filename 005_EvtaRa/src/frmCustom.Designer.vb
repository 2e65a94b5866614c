Partial Class frmCustom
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

    Friend WithEvents panel As System.Windows.Forms.Panel
    Friend WithEvents lbMax As System.Windows.Forms.Label
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents il As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btOk = New System.Windows.Forms.Button
        Me.panel = New System.Windows.Forms.Panel
        Me.lbMax = New System.Windows.Forms.Label
        Me.lbMin = New System.Windows.Forms.Label
        Me.btCancel = New System.Windows.Forms.Button
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(168, 232)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(72, 22)
        Me.btOk.TabIndex = 1
        Me.btOk.Text = "&OK"
        '
        'panel
        '
        Me.panel.AutoScroll = True
        Me.panel.BackColor = System.Drawing.Color.White
        Me.panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel.Location = New System.Drawing.Point(8, 32)
        Me.panel.Name = "panel"
        Me.panel.Size = New System.Drawing.Size(312, 184)
        Me.panel.TabIndex = 2
        '
        'lbMax
        '
        Me.lbMax.Location = New System.Drawing.Point(224, 8)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(56, 16)
        Me.lbMax.TabIndex = 3
        Me.lbMax.Text = "Máximo"
        '
        'lbMin
        '
        Me.lbMin.Location = New System.Drawing.Point(120, 8)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(48, 16)
        Me.lbMin.TabIndex = 4
        Me.lbMin.Text = "Mínimo"
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(248, 232)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 5
        Me.btCancel.Text = "&Cancel"
        '
        'il
        '
        Me.il.ImageSize = New System.Drawing.Size(16, 16)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmCustom
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(330, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.lbMin)
        Me.Controls.Add(Me.lbMax)
        Me.Controls.Add(Me.panel)
        Me.Controls.Add(Me.btOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmCustom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ranges Customize"
        Me.ResumeLayout(False)

    End Sub

End Class
