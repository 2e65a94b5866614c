<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Friend WithEvents pnLicence As System.Windows.Forms.Panel
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lbDivisoria As System.Windows.Forms.Label
    Friend WithEvents lbId As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbEVA As System.Windows.Forms.Label
    Friend WithEvents lbEvaluation As System.Windows.Forms.Label
    Friend WithEvents lbEducational As System.Windows.Forms.Label
    Friend WithEvents lbCep As System.Windows.Forms.Label
    Friend WithEvents lbEndereco As System.Windows.Forms.Label
    Friend WithEvents lbEmpresa As System.Windows.Forms.Label
    Friend WithEvents lbNome As System.Windows.Forms.Label
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.pnLicence = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbId = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        Me.lbDivisoria = New System.Windows.Forms.Label()
        Me.lbEVA = New System.Windows.Forms.Label()
        Me.lbEvaluation = New System.Windows.Forms.Label()
        Me.lbEducational = New System.Windows.Forms.Label()
        Me.lbCep = New System.Windows.Forms.Label()
        Me.lbEndereco = New System.Windows.Forms.Label()
        Me.lbEmpresa = New System.Windows.Forms.Label()
        Me.lbNome = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnLicence.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnLicence
        '
        Me.pnLicence.Controls.Add(Me.Label2)
        Me.pnLicence.Controls.Add(Me.Label3)
        Me.pnLicence.Controls.Add(Me.lbId)
        Me.pnLicence.Location = New System.Drawing.Point(81, 178)
        Me.pnLicence.Name = "pnLicence"
        Me.pnLicence.Size = New System.Drawing.Size(304, 49)
        Me.pnLicence.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Developed by Privilia Sistemas Ltda"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Copyright © 2009"
        '
        'lbId
        '
        Me.lbId.AutoSize = True
        Me.lbId.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbId.Location = New System.Drawing.Point(0, 4)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(119, 14)
        Me.lbId.TabIndex = 0
        Me.lbId.Text = "EvtaRa version 1.3"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(318, 317)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(72, 22)
        Me.btOK.TabIndex = 2
        Me.btOK.Text = "&OK"
        '
        'lbDivisoria
        '
        Me.lbDivisoria.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDivisoria.Location = New System.Drawing.Point(5, 309)
        Me.lbDivisoria.Name = "lbDivisoria"
        Me.lbDivisoria.Size = New System.Drawing.Size(385, 3)
        Me.lbDivisoria.TabIndex = 4
        Me.lbDivisoria.Text = "Label1"
        '
        'lbEVA
        '
        Me.lbEVA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbEVA.Location = New System.Drawing.Point(0, 0)
        Me.lbEVA.Name = "lbEVA"
        Me.lbEVA.Size = New System.Drawing.Size(381, 57)
        Me.lbEVA.TabIndex = 8
        Me.lbEVA.Text = "This is an Evaluation Version. To continue using, buy EvtaRa at www.gism" & _
            "aps.com.br/viewer"
        '
        'lbEvaluation
        '
        Me.lbEvaluation.AutoSize = True
        Me.lbEvaluation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEvaluation.Location = New System.Drawing.Point(255, 107)
        Me.lbEvaluation.Name = "lbEvaluation"
        Me.lbEvaluation.Size = New System.Drawing.Size(124, 19)
        Me.lbEvaluation.TabIndex = 7
        Me.lbEvaluation.Text = "Evaluation Version"
        Me.lbEvaluation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbEducational
        '
        Me.lbEducational.AutoSize = True
        Me.lbEducational.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEducational.Location = New System.Drawing.Point(247, 107)
        Me.lbEducational.Name = "lbEducational"
        Me.lbEducational.Size = New System.Drawing.Size(132, 19)
        Me.lbEducational.TabIndex = 6
        Me.lbEducational.Text = "Educational Version"
        Me.lbEducational.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCep
        '
        Me.lbCep.AutoSize = True
        Me.lbCep.BackColor = System.Drawing.SystemColors.Control
        Me.lbCep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbCep.Location = New System.Drawing.Point(0, 42)
        Me.lbCep.Name = "lbCep"
        Me.lbCep.Size = New System.Drawing.Size(0, 16)
        Me.lbCep.TabIndex = 12
        Me.lbCep.Visible = False
        '
        'lbEndereco
        '
        Me.lbEndereco.AutoSize = True
        Me.lbEndereco.BackColor = System.Drawing.SystemColors.Control
        Me.lbEndereco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEndereco.Location = New System.Drawing.Point(0, 28)
        Me.lbEndereco.Name = "lbEndereco"
        Me.lbEndereco.Size = New System.Drawing.Size(0, 16)
        Me.lbEndereco.TabIndex = 11
        Me.lbEndereco.Visible = False
        '
        'lbEmpresa
        '
        Me.lbEmpresa.AutoSize = True
        Me.lbEmpresa.BackColor = System.Drawing.SystemColors.Control
        Me.lbEmpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEmpresa.Location = New System.Drawing.Point(0, 14)
        Me.lbEmpresa.Name = "lbEmpresa"
        Me.lbEmpresa.Size = New System.Drawing.Size(0, 16)
        Me.lbEmpresa.TabIndex = 10
        Me.lbEmpresa.Visible = False
        '
        'lbNome
        '
        Me.lbNome.AutoSize = True
        Me.lbNome.BackColor = System.Drawing.SystemColors.Control
        Me.lbNome.Location = New System.Drawing.Point(0, 0)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.Size = New System.Drawing.Size(0, 16)
        Me.lbNome.TabIndex = 9
        Me.lbNome.Visible = False
        '
        'pb
        '
        Me.pb.Image = CType(resources.GetObject("pb.Image"), System.Drawing.Image)
        Me.pb.Location = New System.Drawing.Point(-2, -2)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(400, 242)
        Me.pb.TabIndex = 0
        Me.pb.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lbNome)
        Me.Panel1.Controls.Add(Me.lbEmpresa)
        Me.Panel1.Controls.Add(Me.lbEndereco)
        Me.Panel1.Controls.Add(Me.lbCep)
        Me.Panel1.Controls.Add(Me.lbEVA)
        Me.Panel1.Location = New System.Drawing.Point(5, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 61)
        Me.Panel1.TabIndex = 13
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(396, 343)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbEvaluation)
        Me.Controls.Add(Me.lbEducational)
        Me.Controls.Add(Me.lbDivisoria)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.pnLicence)
        Me.Controls.Add(Me.pb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.pnLicence.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
