Option Strict Off
Option Explicit On

Partial Public Class frmRenders
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents il As System.Windows.Forms.ImageList
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.btClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lv.AutoArrange = False
        Me.lv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.GridLines = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lv.Location = New System.Drawing.Point(0, 0)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(161, 54)
        Me.lv.SmallImageList = Me.il
        Me.lv.TabIndex = 0
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Oi"
        Me.ColumnHeader1.Width = 160
        '
        'il
        '
        Me.il.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.il.ImageSize = New System.Drawing.Size(16, 16)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        '
        'btClose
        '
        Me.btClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btClose.Location = New System.Drawing.Point(96, 216)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(56, 24)
        Me.btClose.TabIndex = 1
        Me.btClose.Text = "Button1"
        '
        'frmRenders
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btClose
        Me.ClientSize = New System.Drawing.Size(161, 54)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.btClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRenders"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
