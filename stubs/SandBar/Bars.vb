' Stand-in for TD.SandBar, the toolbar and menu library that EvtaRa's forms are built with and that
' can't be had here. Bars are a ToolStrip and a MenuStrip, laid out in rows by four dock containers;
' the manager dispatches shortcut keys and saves and restores which bars are open, and where.

''' <summary>What a ToolBarContainer and the SandBarManager need from a bar.</summary>
Friend Interface IBar
    ReadOnly Property Items As ToolbarItemCollection
    ReadOnly Property IsOpen As Boolean
    Property DockLine As Integer
    Property DockOffset As Integer
End Interface

Public Class Office2002Renderer
    Inherits ToolStripProfessionalRenderer
End Class

''' <summary>A tool bar. IsOpen follows Show and Hide; DockLine is its row in the container, DockOffset its place in the row.</summary>
Public Class ToolBar
    Inherits ToolStrip
    Implements IItemOwner, IBar

    Private ReadOnly mItems As ToolbarItemCollection
    Private mOpen As Boolean = True
    Private mLine As Integer
    Private mOffset As Integer

    Public Sub New()
        MyBase.New(New ToolStripItem() {})
        Dock = DockStyle.None
        GripStyle = ToolStripGripStyle.Hidden
        mItems = New ToolbarItemCollection(Me, MyBase.Items)
    End Sub

    Public Shadows ReadOnly Property Items As ToolbarItemCollection Implements IBar.Items
        Get
            Return mItems
        End Get
    End Property

    Public Shadows Property ImageList As ImageList Implements IItemOwner.ItemImages
        Get
            Return mItems.Images
        End Get
        Set(value As ImageList)
            mItems.Images = value
        End Set
    End Property

    Public Property Guid As Guid
    Public Property Closable As Boolean = True
    Public Property AddRemoveButtonsVisible As Boolean = True

    Public Property DockLine As Integer Implements IBar.DockLine
        Get
            Return mLine
        End Get
        Set(value As Integer)
            mLine = value
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Set
    End Property

    Public Property DockOffset As Integer Implements IBar.DockOffset
        Get
            Return mOffset
        End Get
        Set(value As Integer)
            mOffset = value
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Set
    End Property

    Public ReadOnly Property IsOpen As Boolean Implements IBar.IsOpen
        Get
            Return mOpen
        End Get
    End Property

    Protected Overrides Sub SetVisibleCore(value As Boolean)
        mOpen = value
        MyBase.SetVisibleCore(value)
    End Sub
End Class

''' <summary>The menu bar; it always takes a whole row of its container.</summary>
Public Class MenuBar
    Inherits MenuStrip
    Implements IItemOwner, IBar

    Private ReadOnly mItems As ToolbarItemCollection
    Private mOpen As Boolean = True
    Private mFlip As Boolean

    Public Sub New()
        Dock = DockStyle.None
        AllowMerge = False
        mItems = New ToolbarItemCollection(Me, MyBase.Items)
    End Sub

    Public Shadows ReadOnly Property Items As ToolbarItemCollection Implements IBar.Items
        Get
            Return mItems
        End Get
    End Property

    Public Shadows Property ImageList As ImageList Implements IItemOwner.ItemImages
        Get
            Return mItems.Images
        End Get
        Set(value As ImageList)
            mItems.Images = value
        End Set
    End Property

    Public Property Guid As Guid
    Public Property Closable As Boolean
    Public Property Movable As Boolean = True
    ''' <summary>The form whose MDI children the window list shows.</summary>
    Public Property OwnerForm As Form

    ''' <summary>Puts the last item at the far end of the bar.</summary>
    Public Property FlipLastItem As Boolean
        Get
            Return mFlip
        End Get
        Set(value As Boolean)
            mFlip = value
            If MyBase.Items.Count > 0 Then MyBase.Items(MyBase.Items.Count - 1).Alignment = If(value, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
        End Set
    End Property

    Private ReadOnly Property IsOpen As Boolean Implements IBar.IsOpen
        Get
            Return mOpen
        End Get
    End Property

    Private Property DockLine As Integer Implements IBar.DockLine
    Private Property DockOffset As Integer Implements IBar.DockOffset

    Protected Overrides Sub SetVisibleCore(value As Boolean)
        mOpen = value
        MyBase.SetVisibleCore(value)
    End Sub
End Class

''' <summary>One of the four dock areas of a form. It lays its open bars out in rows and is as thick as they need.</summary>
Public Class ToolBarContainer
    Inherits Control

    Private mManager As SandBarManager

    Public Property Guid As Guid

    Public Property Manager As SandBarManager
        Get
            Return mManager
        End Get
        Set(value As SandBarManager)
            If mManager IsNot Nothing Then mManager.Docks.Remove(Me)
            mManager = value
            If value IsNot Nothing Then value.Docks.Add(Me)
            ApplyRenderer()
        End Set
    End Property

    Friend Sub ApplyRenderer()
        If mManager Is Nothing OrElse mManager.Renderer Is Nothing Then Return
        For Each c In Controls.OfType(Of ToolStrip)()
            c.Renderer = mManager.Renderer
        Next
    End Sub

    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        ApplyRenderer()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        PerformLayout()
    End Sub

    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        Dim vertical = Dock = DockStyle.Left OrElse Dock = DockStyle.Right
        Dim bars = Controls.OfType(Of ToolStrip)().Where(Function(c) TypeOf c Is IBar AndAlso DirectCast(c, IBar).IsOpen) _
            .OrderBy(Function(c) DirectCast(c, IBar).DockLine).ThenBy(Function(c) DirectCast(c, IBar).DockOffset) _
            .ThenBy(Function(c) If(vertical, c.Top, c.Left)).ToList()
        Dim across = 0, along = 0, thick = 0
        Dim line = Integer.MinValue
        For Each c In bars
            Dim bar = DirectCast(c, IBar)
            If bar.DockLine <> line Then
                across += thick
                thick = 0
                along = 0
                line = bar.DockLine
            End If
            Dim style = If(vertical, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.HorizontalStackWithOverflow)
            If TypeOf c Is ToolBar AndAlso c.LayoutStyle <> style Then c.LayoutStyle = style
            Dim size = Measure(c, vertical)
            If vertical Then
                c.Bounds = New Rectangle(across, along, size.Width, size.Height)
                along += size.Height
                thick = Math.Max(thick, size.Width)
            Else
                If TypeOf c Is MenuBar Then size.Width = Math.Max(Width - along, 0)
                c.Bounds = New Rectangle(along, across, size.Width, size.Height)
                along += size.Width
                thick = Math.Max(thick, size.Height)
            End If
        Next
        across += thick
        If vertical AndAlso Width <> across Then Width = across
        If Not vertical AndAlso Height <> across Then Height = across
        ' An empty container is hidden rather than left at zero size: Mono stacks the map window
        ' above the controls drawn over it when a zero-size window lies between them.
        Visible = bars.Count > 0
    End Sub

    ''' <summary>The size a bar needs for its shown items, from the items' own preferred sizes.</summary>
    Private Shared Function Measure(bar As ToolStrip, vertical As Boolean) As Size
        Dim along = 0, thick = 0
        For Each item In bar.Items.OfType(Of ToolStripItem)().Where(Function(i) i.Available)
            Dim size = item.GetPreferredSize(Drawing.Size.Empty) + item.Margin.Size
            along += If(vertical, size.Height, size.Width)
            thick = Math.Max(thick, If(vertical, size.Width, size.Height))
        Next
        Return If(vertical, New Size(thick, along), New Size(along, thick)) + bar.Padding.Size
    End Function
End Class

''' <summary>Ties a form's bars together: renderer, shortcut keys, and the layout string saved with a workspace.</summary>
Public Class SandBarManager
    Inherits Component

    Friend ReadOnly Docks As New List(Of ToolBarContainer)
    Private mForm As Form
    Private mRenderer As ToolStripRenderer

    Public Sub New()
    End Sub

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>The form whose key presses are checked against the Shortcut of the items in its open bars.</summary>
    Public Property OwnerForm As Form
        Get
            Return mForm
        End Get
        Set(value As Form)
            If mForm IsNot Nothing Then RemoveHandler mForm.KeyDown, AddressOf FormKeyDown
            mForm = value
            If value IsNot Nothing Then
                value.KeyPreview = True
                AddHandler value.KeyDown, AddressOf FormKeyDown
            End If
        End Set
    End Property

    Public Property Renderer As ToolStripRenderer
        Get
            Return mRenderer
        End Get
        Set(value As ToolStripRenderer)
            mRenderer = value
            For Each d In Docks
                d.ApplyRenderer()
            Next
        End Set
    End Property

    Private Iterator Function Bars() As IEnumerable(Of ToolStrip)
        For Each d In Docks
            For Each c In d.Controls.OfType(Of ToolStrip)()
                If TypeOf c Is IBar Then Yield c
            Next
        Next
    End Function

    Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
        For Each c In Bars()
            If Not DirectCast(c, IBar).IsOpen OrElse Not c.Enabled Then Continue For
            Dim item = DirectCast(c, IBar).Items.Find(CType(e.KeyData, Shortcut))
            If item IsNot Nothing Then
                e.Handled = True
                e.SuppressKeyPress = True
                item.OnActivate()
                Return
            End If
        Next
    End Sub

    ''' <summary>One "name=open,dock,line,offset;" entry per tool bar (only the open ones unless includeClosed).</summary>
    Public Function GetLayout(includeClosed As Boolean) As String
        Dim text As New StringBuilder()
        For Each c In Bars().OfType(Of ToolBar)()
            If includeClosed OrElse c.IsOpen Then
                text.AppendFormat("{0}={1},{2},{3},{4};", c.Name, c.IsOpen, c.Parent.Dock, c.DockLine, c.DockOffset)
            End If
        Next
        Return text.ToString()
    End Function

    ''' <summary>Opens, closes and moves the tool bars as GetLayout recorded. Entries it does not understand are skipped.</summary>
    Public Sub SetLayout(layout As String)
        Dim known = Bars().OfType(Of ToolBar)().ToList()
        For Each entry In If(layout, "").Split(";"c)
            Dim parts = entry.Split("="c)
            If parts.Length <> 2 Then Continue For
            Dim bar = known.Find(Function(b) b.Name = parts(0))
            Dim values = parts(1).Split(","c)
            Dim open As Boolean, side As DockStyle, line, offset As Integer
            If bar Is Nothing OrElse values.Length <> 4 OrElse Not Boolean.TryParse(values(0), open) OrElse
                Not [Enum].TryParse(values(1), side) OrElse Not Integer.TryParse(values(2), line) OrElse
                Not Integer.TryParse(values(3), offset) Then Continue For
            Dim dock = Docks.Find(Function(d) d.Dock = side)
            If dock IsNot Nothing AndAlso dock IsNot bar.Parent Then dock.Controls.Add(bar)
            bar.DockLine = line
            bar.DockOffset = offset
            bar.Visible = open
        Next
    End Sub
End Class
