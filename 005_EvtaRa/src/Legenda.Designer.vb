Partial Class Legenda
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmLegenda As System.Windows.Forms.ContextMenu
    Friend WithEvents mnaddlayer As System.Windows.Forms.MenuItem
    Friend WithEvents mnremovelayer As System.Windows.Forms.MenuItem
    Friend WithEvents mnAddImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnAddQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mnAddLabel As System.Windows.Forms.MenuItem
    Friend WithEvents mnAddThematic As System.Windows.Forms.MenuItem
    Friend WithEvents mnStat As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmLegenda = New System.Windows.Forms.ContextMenu
        Me.mnaddlayer = New System.Windows.Forms.MenuItem
        Me.mnremovelayer = New System.Windows.Forms.MenuItem
        Me.mnAddImage = New System.Windows.Forms.MenuItem
        Me.mnAddQuery = New System.Windows.Forms.MenuItem
        Me.mnAddLabel = New System.Windows.Forms.MenuItem
        Me.mnAddThematic = New System.Windows.Forms.MenuItem
        Me.mnStat = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ContextMenu = Me.cmLegenda
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 21)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(168, 54)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 146
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(18, 18)
        '
        'cmLegenda
        '
        Me.cmLegenda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnaddlayer, Me.mnremovelayer, Me.mnAddImage, Me.mnAddQuery, Me.mnAddLabel, Me.mnAddThematic, Me.mnStat})
        '
        'mnaddlayer
        '
        Me.mnaddlayer.Index = 0
        Me.mnaddlayer.Text = "Add Layer"
        '
        'mnremovelayer
        '
        Me.mnremovelayer.Index = 1
        Me.mnremovelayer.Text = "Remove Layer"
        '
        'mnAddImage
        '
        Me.mnAddImage.Index = 2
        Me.mnAddImage.Text = "Add Image"
        '
        'mnAddQuery
        '
        Me.mnAddQuery.Index = 3
        Me.mnAddQuery.Text = "Add Query"
        '
        'mnAddLabel
        '
        Me.mnAddLabel.Index = 4
        Me.mnAddLabel.Text = "Add Label"
        '
        'mnAddThematic
        '
        Me.mnAddThematic.Index = 5
        Me.mnAddThematic.Text = "Add Thematic"
        '
        'mnStat
        '
        Me.mnStat.Index = 6
        Me.mnStat.Text = "Statistics"
        '
        'Legenda
        '
        Me.Controls.Add(Me.ListView1)
        Me.Name = "Legenda"
        Me.Size = New System.Drawing.Size(168, 75)
        Me.ResumeLayout(False)

    End Sub

End Class
