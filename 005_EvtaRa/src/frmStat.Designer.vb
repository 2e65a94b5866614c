Partial Class frmStat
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
    Friend WithEvents pnField As System.Windows.Forms.Panel
    Friend WithEvents gbStat As System.Windows.Forms.GroupBox
    Friend WithEvents lbCount As System.Windows.Forms.Label
    Friend WithEvents lbMax As System.Windows.Forms.Label
    Friend WithEvents lbMean As System.Windows.Forms.Label
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents lbMaximo As System.Windows.Forms.Label
    Friend WithEvents lbStdDev As System.Windows.Forms.Label
    Friend WithEvents lbMedia As System.Windows.Forms.Label
    Friend WithEvents lbMinimo As System.Windows.Forms.Label
    Friend WithEvents lbDesvio As System.Windows.Forms.Label
    Friend WithEvents lbSoma As System.Windows.Forms.Label
    Friend WithEvents lbSum As System.Windows.Forms.Label
    Friend WithEvents lbConta As System.Windows.Forms.Label
    Friend WithEvents cbFields As System.Windows.Forms.ComboBox
    Friend WithEvents lbNumericFields As System.Windows.Forms.Label
    Friend WithEvents lbNome As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStat))
        Me.pnField = New System.Windows.Forms.Panel
        Me.lbNome = New System.Windows.Forms.Label
        Me.gbStat = New System.Windows.Forms.GroupBox
        Me.lbConta = New System.Windows.Forms.Label
        Me.lbSum = New System.Windows.Forms.Label
        Me.lbSoma = New System.Windows.Forms.Label
        Me.lbDesvio = New System.Windows.Forms.Label
        Me.lbMinimo = New System.Windows.Forms.Label
        Me.lbMedia = New System.Windows.Forms.Label
        Me.lbStdDev = New System.Windows.Forms.Label
        Me.lbMaximo = New System.Windows.Forms.Label
        Me.lbMin = New System.Windows.Forms.Label
        Me.lbMean = New System.Windows.Forms.Label
        Me.lbMax = New System.Windows.Forms.Label
        Me.lbCount = New System.Windows.Forms.Label
        Me.cbFields = New System.Windows.Forms.ComboBox
        Me.lbNumericFields = New System.Windows.Forms.Label
        Me.pnField.SuspendLayout()
        Me.gbStat.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnField
        '
        Me.pnField.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnField.Controls.Add(Me.lbNome)
        Me.pnField.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnField.Location = New System.Drawing.Point(0, 0)
        Me.pnField.Name = "pnField"
        Me.pnField.Size = New System.Drawing.Size(224, 24)
        Me.pnField.TabIndex = 0
        '
        'lbNome
        '
        Me.lbNome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbNome.Location = New System.Drawing.Point(0, 0)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.Size = New System.Drawing.Size(220, 20)
        Me.lbNome.TabIndex = 0
        Me.lbNome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbStat
        '
        Me.gbStat.BackColor = System.Drawing.Color.Silver
        Me.gbStat.Controls.Add(Me.lbConta)
        Me.gbStat.Controls.Add(Me.lbSum)
        Me.gbStat.Controls.Add(Me.lbSoma)
        Me.gbStat.Controls.Add(Me.lbDesvio)
        Me.gbStat.Controls.Add(Me.lbMinimo)
        Me.gbStat.Controls.Add(Me.lbMedia)
        Me.gbStat.Controls.Add(Me.lbStdDev)
        Me.gbStat.Controls.Add(Me.lbMaximo)
        Me.gbStat.Controls.Add(Me.lbMin)
        Me.gbStat.Controls.Add(Me.lbMean)
        Me.gbStat.Controls.Add(Me.lbMax)
        Me.gbStat.Controls.Add(Me.lbCount)
        Me.gbStat.Location = New System.Drawing.Point(8, 48)
        Me.gbStat.Name = "gbStat"
        Me.gbStat.Size = New System.Drawing.Size(208, 200)
        Me.gbStat.TabIndex = 1
        Me.gbStat.TabStop = False
        '
        'lbConta
        '
        Me.lbConta.ForeColor = System.Drawing.Color.Red
        Me.lbConta.Location = New System.Drawing.Point(64, 16)
        Me.lbConta.Name = "lbConta"
        Me.lbConta.Size = New System.Drawing.Size(136, 16)
        Me.lbConta.TabIndex = 11
        Me.lbConta.Text = "Label12"
        '
        'lbSum
        '
        Me.lbSum.ForeColor = System.Drawing.Color.Blue
        Me.lbSum.Location = New System.Drawing.Point(8, 176)
        Me.lbSum.Name = "lbSum"
        Me.lbSum.Size = New System.Drawing.Size(32, 16)
        Me.lbSum.TabIndex = 10
        Me.lbSum.Text = "Sum:"
        '
        'lbSoma
        '
        Me.lbSoma.ForeColor = System.Drawing.Color.Red
        Me.lbSoma.Location = New System.Drawing.Point(64, 176)
        Me.lbSoma.Name = "lbSoma"
        Me.lbSoma.Size = New System.Drawing.Size(136, 16)
        Me.lbSoma.TabIndex = 9
        Me.lbSoma.Text = "Label10"
        '
        'lbDesvio
        '
        Me.lbDesvio.ForeColor = System.Drawing.Color.Red
        Me.lbDesvio.Location = New System.Drawing.Point(64, 144)
        Me.lbDesvio.Name = "lbDesvio"
        Me.lbDesvio.Size = New System.Drawing.Size(136, 16)
        Me.lbDesvio.TabIndex = 8
        Me.lbDesvio.Text = "Label9"
        '
        'lbMinimo
        '
        Me.lbMinimo.ForeColor = System.Drawing.Color.Red
        Me.lbMinimo.Location = New System.Drawing.Point(64, 112)
        Me.lbMinimo.Name = "lbMinimo"
        Me.lbMinimo.Size = New System.Drawing.Size(136, 16)
        Me.lbMinimo.TabIndex = 7
        Me.lbMinimo.Text = "Label8"
        '
        'lbMedia
        '
        Me.lbMedia.ForeColor = System.Drawing.Color.Red
        Me.lbMedia.Location = New System.Drawing.Point(64, 80)
        Me.lbMedia.Name = "lbMedia"
        Me.lbMedia.Size = New System.Drawing.Size(136, 16)
        Me.lbMedia.TabIndex = 6
        Me.lbMedia.Text = "Label7"
        '
        'lbStdDev
        '
        Me.lbStdDev.ForeColor = System.Drawing.Color.Blue
        Me.lbStdDev.Location = New System.Drawing.Point(8, 144)
        Me.lbStdDev.Name = "lbStdDev"
        Me.lbStdDev.Size = New System.Drawing.Size(48, 16)
        Me.lbStdDev.TabIndex = 5
        Me.lbStdDev.Text = "StdDev:"
        '
        'lbMaximo
        '
        Me.lbMaximo.ForeColor = System.Drawing.Color.Red
        Me.lbMaximo.Location = New System.Drawing.Point(64, 48)
        Me.lbMaximo.Name = "lbMaximo"
        Me.lbMaximo.Size = New System.Drawing.Size(136, 16)
        Me.lbMaximo.TabIndex = 4
        Me.lbMaximo.Text = "Label5"
        '
        'lbMin
        '
        Me.lbMin.ForeColor = System.Drawing.Color.Blue
        Me.lbMin.Location = New System.Drawing.Point(8, 112)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(32, 16)
        Me.lbMin.TabIndex = 3
        Me.lbMin.Text = "Min:"
        '
        'lbMean
        '
        Me.lbMean.ForeColor = System.Drawing.Color.Blue
        Me.lbMean.Location = New System.Drawing.Point(8, 80)
        Me.lbMean.Name = "lbMean"
        Me.lbMean.Size = New System.Drawing.Size(32, 16)
        Me.lbMean.TabIndex = 2
        Me.lbMean.Text = "Mean:"
        '
        'lbMax
        '
        Me.lbMax.ForeColor = System.Drawing.Color.Blue
        Me.lbMax.Location = New System.Drawing.Point(8, 48)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(32, 16)
        Me.lbMax.TabIndex = 1
        Me.lbMax.Text = "Max:"
        '
        'lbCount
        '
        Me.lbCount.ForeColor = System.Drawing.Color.Blue
        Me.lbCount.Location = New System.Drawing.Point(8, 16)
        Me.lbCount.Name = "lbCount"
        Me.lbCount.Size = New System.Drawing.Size(40, 16)
        Me.lbCount.TabIndex = 0
        Me.lbCount.Text = "Count:"
        '
        'cbFields
        '
        Me.cbFields.Location = New System.Drawing.Point(88, 24)
        Me.cbFields.Name = "cbFields"
        Me.cbFields.Size = New System.Drawing.Size(128, 21)
        Me.cbFields.TabIndex = 2
        Me.cbFields.Text = "ComboBox1"
        '
        'lbNumericFields
        '
        Me.lbNumericFields.Location = New System.Drawing.Point(8, 28)
        Me.lbNumericFields.Name = "lbNumericFields"
        Me.lbNumericFields.Size = New System.Drawing.Size(85, 16)
        Me.lbNumericFields.TabIndex = 12
        Me.lbNumericFields.Text = "Numeric Fields"
        '
        'frmStat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(224, 254)
        Me.Controls.Add(Me.gbStat)
        Me.Controls.Add(Me.pnField)
        Me.Controls.Add(Me.cbFields)
        Me.Controls.Add(Me.lbNumericFields)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistic"
        Me.pnField.ResumeLayout(False)
        Me.gbStat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
