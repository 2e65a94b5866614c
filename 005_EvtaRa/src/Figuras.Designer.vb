Partial Class Figuras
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

    Friend WithEvents Mapa As AxMapObjectsLT2.AxMap

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Figuras))
        Me.Mapa = New AxMapObjectsLT2.AxMap
        CType(Me.Mapa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Mapa
        '
        Me.Mapa.Location = New System.Drawing.Point(40, 16)
        Me.Mapa.Name = "Mapa"
        Me.Mapa.OcxState = CType(resources.GetObject("Mapa.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Mapa.Size = New System.Drawing.Size(18, 18)
        Me.Mapa.TabIndex = 0
        '
        'Figuras
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(136, 46)
        Me.Controls.Add(Me.Mapa)
        Me.Name = "Figuras"
        Me.Text = "Figuras"
        CType(Me.Mapa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
