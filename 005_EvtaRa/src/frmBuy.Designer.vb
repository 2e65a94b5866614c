Partial Public Class frmBuy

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

    Friend WithEvents btBuy As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lbText As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBuy))
        Me.lbText = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.btBuy = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbText
        '
        Me.lbText.Location = New System.Drawing.Point(8, 8)
        Me.lbText.Name = "lbText"
        Me.lbText.Size = New System.Drawing.Size(296, 80)
        Me.lbText.TabIndex = 0
        Me.lbText.Text = "O período de avaliação do software termina hoje. Entre em contato com a Privilia p" & _
        "ara adiquirir uma licença"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(140, 92)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "&OK"
        '
        'btBuy
        '
        Me.btBuy.Location = New System.Drawing.Point(219, 92)
        Me.btBuy.Name = "btBuy"
        Me.btBuy.Size = New System.Drawing.Size(72, 22)
        Me.btBuy.TabIndex = 2
        Me.btBuy.Text = "&Buy"
        '
        'frmBuy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(298, 118)
        Me.Controls.Add(Me.btBuy)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lbText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evaluation Version"
        Me.ResumeLayout(False)

    End Sub

End Class
