Option Strict Off
Option Explicit On 
Partial Public Class frmCampos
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lbSelecione As System.Windows.Forms.Label
    Friend WithEvents cbCampo As System.Windows.Forms.ComboBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbSelecione = New System.Windows.Forms.Label
        Me.cbCampo = New System.Windows.Forms.ComboBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbSelecione
        '
        Me.lbSelecione.AutoSize = True
        Me.lbSelecione.Location = New System.Drawing.Point(16, 24)
        Me.lbSelecione.Name = "lbSelecione"
        Me.lbSelecione.Size = New System.Drawing.Size(110, 16)
        Me.lbSelecione.TabIndex = 0
        Me.lbSelecione.Text = "Selecione um campo"
        '
        'cbCampo
        '
        Me.cbCampo.Location = New System.Drawing.Point(24, 48)
        Me.cbCampo.Name = "cbCampo"
        Me.cbCampo.Size = New System.Drawing.Size(224, 21)
        Me.cbCampo.TabIndex = 1
        Me.cbCampo.Text = "ComboBox1"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(120, 96)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 2
        Me.btOK.Text = "OK"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(200, 96)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Cancel"
        '
        'frmCampos
        '
        Me.AcceptButton = Me.btOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(292, 134)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.cbCampo)
        Me.Controls.Add(Me.lbSelecione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCampos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change field"
        Me.ResumeLayout(False)

    End Sub

End Class
