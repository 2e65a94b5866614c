<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tb As System.Windows.Forms.TextBox
    Friend WithEvents btFind As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents cbUpper As System.Windows.Forms.CheckBox
    Friend WithEvents btFindNext As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tb = New System.Windows.Forms.TextBox
        Me.btFind = New System.Windows.Forms.Button
        Me.btClose = New System.Windows.Forms.Button
        Me.cbUpper = New System.Windows.Forms.CheckBox
        Me.btFindNext = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tb
        '
        Me.tb.Location = New System.Drawing.Point(8, 8)
        Me.tb.Name = "tb"
        Me.tb.Size = New System.Drawing.Size(264, 20)
        Me.tb.TabIndex = 0
        Me.tb.Text = ""
        '
        'btFind
        '
        Me.btFind.Location = New System.Drawing.Point(288, 8)
        Me.btFind.Name = "btFind"
        Me.btFind.Size = New System.Drawing.Size(72, 22)
        Me.btFind.TabIndex = 1
        Me.btFind.Text = "Find"
        '
        'btClose
        '
        Me.btClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btClose.Location = New System.Drawing.Point(288, 64)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(72, 22)
        Me.btClose.TabIndex = 2
        Me.btClose.Text = "Close"
        '
        'cbUpper
        '
        Me.cbUpper.Location = New System.Drawing.Point(8, 48)
        Me.cbUpper.Name = "cbUpper"
        Me.cbUpper.Size = New System.Drawing.Size(248, 24)
        Me.cbUpper.TabIndex = 4
        Me.cbUpper.Text = "Match case"
        '
        'btFindNext
        '
        Me.btFindNext.Location = New System.Drawing.Point(288, 36)
        Me.btFindNext.Name = "btFindNext"
        Me.btFindNext.Size = New System.Drawing.Size(72, 22)
        Me.btFindNext.TabIndex = 5
        Me.btFindNext.Text = "Find Next"
        '
        'frmFind
        '
        Me.AcceptButton = Me.btFind
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btClose
        Me.ClientSize = New System.Drawing.Size(368, 94)
        Me.Controls.Add(Me.btFindNext)
        Me.Controls.Add(Me.cbUpper)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.btFind)
        Me.Controls.Add(Me.tb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmFind"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.ResumeLayout(False)

    End Sub

End Class
