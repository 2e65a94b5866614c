<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pb As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.pb = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnLicence = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbId = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbEducational = New System.Windows.Forms.Label()
        Me.lbEvaluation = New System.Windows.Forms.Label()
        Me.lbEVA = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        Me.lbNome = New System.Windows.Forms.Label()
        Me.lbEmpresa = New System.Windows.Forms.Label()
        Me.pnLicence.SuspendLayout()
        Me.SuspendLayout()
        '
        'pb
        '
        Me.pb.Image = CType(resources.GetObject("pb.Image"), System.Drawing.Image)
        Me.pb.Location = New System.Drawing.Point(0, 0)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(400, 245)
        Me.pb.TabIndex = 0
        Me.pb.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'pnLicence
        '
        Me.pnLicence.Controls.Add(Me.Label3)
        Me.pnLicence.Controls.Add(Me.lbId)
        Me.pnLicence.Controls.Add(Me.Label2)
        Me.pnLicence.Location = New System.Drawing.Point(83, 195)
        Me.pnLicence.Name = "pnLicence"
        Me.pnLicence.Size = New System.Drawing.Size(232, 40)
        Me.pnLicence.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Copyright © 2009  -  All Right reserved"
        '
        'lbId
        '
        Me.lbId.AutoSize = True
        Me.lbId.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbId.Location = New System.Drawing.Point(0, 0)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(121, 14)
        Me.lbId.TabIndex = 0
        Me.lbId.Text = "EvtaRa version 1.3 "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Developed by Privilia Sistemas Ltda."
        '
        'lbEducational
        '
        Me.lbEducational.AutoSize = True
        Me.lbEducational.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEducational.Location = New System.Drawing.Point(248, 109)
        Me.lbEducational.Name = "lbEducational"
        Me.lbEducational.Size = New System.Drawing.Size(132, 19)
        Me.lbEducational.TabIndex = 3
        Me.lbEducational.Text = "Educational Version"
        Me.lbEducational.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbEvaluation
        '
        Me.lbEvaluation.AutoSize = True
        Me.lbEvaluation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEvaluation.Location = New System.Drawing.Point(256, 109)
        Me.lbEvaluation.Name = "lbEvaluation"
        Me.lbEvaluation.Size = New System.Drawing.Size(124, 19)
        Me.lbEvaluation.TabIndex = 4
        Me.lbEvaluation.Text = "Evaluation Version"
        Me.lbEvaluation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbEVA
        '
        Me.lbEVA.Location = New System.Drawing.Point(83, 139)
        Me.lbEVA.Name = "lbEVA"
        Me.lbEVA.Size = New System.Drawing.Size(296, 48)
        Me.lbEVA.TabIndex = 5
        Me.lbEVA.Text = "This is an Evaluation Version. To continue using, buy EvtaRa at www.gisma" & _
            "ps.example/viewer"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(311, 211)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 4
        Me.btOK.Text = "OK"
        '
        'lbNome
        '
        Me.lbNome.BackColor = System.Drawing.SystemColors.Control
        Me.lbNome.Location = New System.Drawing.Point(83, 155)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.Size = New System.Drawing.Size(296, 16)
        Me.lbNome.TabIndex = 6
        Me.lbNome.Text = "Nome"
        Me.lbNome.Visible = False
        '
        'lbEmpresa
        '
        Me.lbEmpresa.BackColor = System.Drawing.SystemColors.Control
        Me.lbEmpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEmpresa.Location = New System.Drawing.Point(83, 171)
        Me.lbEmpresa.Name = "lbEmpresa"
        Me.lbEmpresa.Size = New System.Drawing.Size(296, 16)
        Me.lbEmpresa.TabIndex = 11
        Me.lbEmpresa.Text = "Empresa"
        Me.lbEmpresa.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbEmpresa)
        Me.Controls.Add(Me.lbNome)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lbEVA)
        Me.Controls.Add(Me.lbEvaluation)
        Me.Controls.Add(Me.lbEducational)
        Me.Controls.Add(Me.pnLicence)
        Me.Controls.Add(Me.pb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnLicence.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnLicence As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbId As System.Windows.Forms.Label
    Friend WithEvents lbEducational As System.Windows.Forms.Label
    Friend WithEvents lbEvaluation As System.Windows.Forms.Label
    Friend WithEvents lbEVA As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lbNome As System.Windows.Forms.Label
    Friend WithEvents lbEmpresa As System.Windows.Forms.Label

End Class
