Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDados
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
    Friend WithEvents dgDados As System.Windows.Forms.DataGrid
    Friend WithEvents SandBarManager1 As TD.SandBar.SandBarManager
    Friend WithEvents leftSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents rightSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents bottomSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents mnProperties As TD.SandBar.MenuButtonItem
    Friend WithEvents mnCopy As TD.SandBar.MenuButtonItem
    Friend WithEvents mnProcurar As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRename As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClose As TD.SandBar.MenuButtonItem
    Friend WithEvents topSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents MenuBar1 As TD.SandBar.MenuBar
    Friend WithEvents cm As TD.SandBar.ContextMenuBarItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDados))
        Me.dgDados = New System.Windows.Forms.DataGrid()
        Me.SandBarManager1 = New TD.SandBar.SandBarManager()
        Me.bottomSandBarDock = New TD.SandBar.ToolBarContainer()
        Me.leftSandBarDock = New TD.SandBar.ToolBarContainer()
        Me.rightSandBarDock = New TD.SandBar.ToolBarContainer()
        Me.topSandBarDock = New TD.SandBar.ToolBarContainer()
        Me.MenuBar1 = New TD.SandBar.MenuBar()
        Me.cm = New TD.SandBar.ContextMenuBarItem()
        Me.mnCopy = New TD.SandBar.MenuButtonItem()
        Me.mnProcurar = New TD.SandBar.MenuButtonItem()
        Me.mnProperties = New TD.SandBar.MenuButtonItem()
        Me.mnRename = New TD.SandBar.MenuButtonItem()
        Me.mnClose = New TD.SandBar.MenuButtonItem()
        CType(Me.dgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topSandBarDock.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgDados
        '
        Me.dgDados.BackgroundColor = System.Drawing.Color.DarkGray
        Me.dgDados.CaptionText = "Dados"
        Me.dgDados.CaptionVisible = False
        Me.dgDados.DataMember = ""
        Me.dgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDados.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDados.Location = New System.Drawing.Point(0, 24)
        Me.dgDados.Name = "dgDados"
        Me.dgDados.Size = New System.Drawing.Size(488, 270)
        Me.dgDados.TabIndex = 0
        '
        'SandBarManager1
        '
        Me.SandBarManager1.Renderer = New TD.SandBar.Office2002Renderer
        Me.SandBarManager1.OwnerForm = Me
        '
        'bottomSandBarDock
        '
        Me.bottomSandBarDock.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomSandBarDock.Location = New System.Drawing.Point(0, 294)
        Me.bottomSandBarDock.Manager = Me.SandBarManager1
        Me.bottomSandBarDock.Name = "bottomSandBarDock"
        Me.bottomSandBarDock.Size = New System.Drawing.Size(488, 0)
        Me.bottomSandBarDock.TabIndex = 3
        '
        'leftSandBarDock
        '
        Me.leftSandBarDock.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftSandBarDock.Location = New System.Drawing.Point(0, 24)
        Me.leftSandBarDock.Manager = Me.SandBarManager1
        Me.leftSandBarDock.Name = "leftSandBarDock"
        Me.leftSandBarDock.Size = New System.Drawing.Size(0, 270)
        Me.leftSandBarDock.TabIndex = 1
        '
        'rightSandBarDock
        '
        Me.rightSandBarDock.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightSandBarDock.Location = New System.Drawing.Point(488, 24)
        Me.rightSandBarDock.Manager = Me.SandBarManager1
        Me.rightSandBarDock.Name = "rightSandBarDock"
        Me.rightSandBarDock.Size = New System.Drawing.Size(0, 270)
        Me.rightSandBarDock.TabIndex = 2
        '
        'topSandBarDock
        '
        Me.topSandBarDock.Controls.Add(Me.MenuBar1)
        Me.topSandBarDock.Dock = System.Windows.Forms.DockStyle.Top
        Me.topSandBarDock.Location = New System.Drawing.Point(0, 0)
        Me.topSandBarDock.Manager = Me.SandBarManager1
        Me.topSandBarDock.Name = "topSandBarDock"
        Me.topSandBarDock.Size = New System.Drawing.Size(488, 24)
        Me.topSandBarDock.TabIndex = 4
        '
        'MenuBar1
        '
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.cm})
        Me.MenuBar1.Guid = New System.Guid("0f612229-0fdc-4d1a-a8cc-4f383f5d8734")
        Me.MenuBar1.Location = New System.Drawing.Point(2, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.Size = New System.Drawing.Size(486, 24)
        Me.MenuBar1.TabIndex = 0
        Me.MenuBar1.Visible = False
        '
        'cm
        '
        Me.cm.Items.AddRange(New TD.SandBar.MenuButtonItem() {Me.mnCopy, Me.mnProcurar, Me.mnProperties, Me.mnRename, Me.mnClose})
        Me.cm.Text = "cm"
        '
        'mnCopy
        '
        Me.mnCopy.Text = "Copy"
        Me.mnCopy.Visible = False
        '
        'mnProcurar
        '
        Me.mnProcurar.Icon = CType(resources.GetObject("mnProcurar.Icon"), System.Drawing.Icon)
        Me.mnProcurar.Text = "Find ..."
        '
        'mnProperties
        '
        Me.mnProperties.Icon = CType(resources.GetObject("mnProperties.Icon"), System.Drawing.Icon)
        Me.mnProperties.Text = "Properties"
        '
        'mnRename
        '
        Me.mnRename.BeginGroup = True
        Me.mnRename.Icon = CType(resources.GetObject("mnRename.Icon"), System.Drawing.Icon)
        Me.mnRename.Text = "Rename"
        '
        'mnClose
        '
        Me.mnClose.Icon = CType(resources.GetObject("mnClose.Icon"), System.Drawing.Icon)
        Me.mnClose.Text = "Close"
        '
        'frmDados
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 294)
        Me.Controls.Add(Me.dgDados)
        Me.Controls.Add(Me.leftSandBarDock)
        Me.Controls.Add(Me.rightSandBarDock)
        Me.Controls.Add(Me.bottomSandBarDock)
        Me.Controls.Add(Me.topSandBarDock)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDados"
        Me.ShowInTaskbar = False
        Me.Text = "Dados"
        CType(Me.dgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topSandBarDock.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
