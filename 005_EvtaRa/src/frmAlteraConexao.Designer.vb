Partial Public Class frmAlteraConexao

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

    Friend WithEvents txtAtual As System.Windows.Forms.TextBox
    Friend WithEvents lbAtual As System.Windows.Forms.Label
    Friend WithEvents lbNew As System.Windows.Forms.Label
    Friend WithEvents txtNew As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btBrowse As System.Windows.Forms.Button
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents lbConnection As System.Windows.Forms.Label
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAlteraConexao))
        Me.txtAtual = New System.Windows.Forms.TextBox
        Me.lbAtual = New System.Windows.Forms.Label
        Me.lbNew = New System.Windows.Forms.Label
        Me.txtNew = New System.Windows.Forms.TextBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btBrowse = New System.Windows.Forms.Button
        Me.lbName = New System.Windows.Forms.Label
        Me.lbConnection = New System.Windows.Forms.Label
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.btCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtAtual
        '
        Me.txtAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtual.Location = New System.Drawing.Point(88, 30)
        Me.txtAtual.Name = "txtAtual"
        Me.txtAtual.ReadOnly = True
        Me.txtAtual.Size = New System.Drawing.Size(304, 20)
        Me.txtAtual.TabIndex = 0
        Me.txtAtual.Text = ""
        '
        'lbAtual
        '
        Me.lbAtual.AutoSize = True
        Me.lbAtual.Location = New System.Drawing.Point(8, 32)
        Me.lbAtual.Name = "lbAtual"
        Me.lbAtual.Size = New System.Drawing.Size(56, 16)
        Me.lbAtual.TabIndex = 1
        Me.lbAtual.Text = "Atual Path"
        '
        'lbNew
        '
        Me.lbNew.AutoSize = True
        Me.lbNew.Location = New System.Drawing.Point(8, 58)
        Me.lbNew.Name = "lbNew"
        Me.lbNew.Size = New System.Drawing.Size(53, 16)
        Me.lbNew.TabIndex = 2
        Me.lbNew.Text = "New Path"
        '
        'txtNew
        '
        Me.txtNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNew.Location = New System.Drawing.Point(88, 56)
        Me.txtNew.Name = "txtNew"
        Me.txtNew.Size = New System.Drawing.Size(304, 20)
        Me.txtNew.TabIndex = 3
        Me.txtNew.Text = ""
        '
        'btOK
        '
        Me.btOK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btOK.Location = New System.Drawing.Point(241, 107)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 4
        Me.btOK.Text = "OK"
        '
        'btBrowse
        '
        Me.btBrowse.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btBrowse.Location = New System.Drawing.Point(320, 80)
        Me.btBrowse.Name = "btBrowse"
        Me.btBrowse.Size = New System.Drawing.Size(72, 22)
        Me.btBrowse.TabIndex = 5
        Me.btBrowse.Text = "Browse"
        '
        'lbName
        '
        Me.lbName.Location = New System.Drawing.Point(8, 8)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(104, 16)
        Me.lbName.TabIndex = 6
        Me.lbName.Text = "Connection Name: "
        '
        'lbConnection
        '
        Me.lbConnection.AutoSize = True
        Me.lbConnection.Location = New System.Drawing.Point(115, 8)
        Me.lbConnection.Name = "lbConnection"
        Me.lbConnection.Size = New System.Drawing.Size(101, 16)
        Me.lbConnection.TabIndex = 7
        Me.lbConnection.Text = "Connection Name: "
        '
        'btCancel
        '
        Me.btCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btCancel.Location = New System.Drawing.Point(320, 107)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(72, 22)
        Me.btCancel.TabIndex = 8
        Me.btCancel.Text = "Cancel"
        '
        'frmAlteraConexao
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 132)
        Me.ControlBox = False
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.lbConnection)
        Me.Controls.Add(Me.txtNew)
        Me.Controls.Add(Me.lbNew)
        Me.Controls.Add(Me.lbAtual)
        Me.Controls.Add(Me.txtAtual)
        Me.Controls.Add(Me.lbName)
        Me.Controls.Add(Me.btBrowse)
        Me.Controls.Add(Me.btOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(800, 166)
        Me.MinimumSize = New System.Drawing.Size(376, 166)
        Me.Name = "frmAlteraConexao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Connection"
        Me.ResumeLayout(False)

    End Sub

End Class
