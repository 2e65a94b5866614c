' Stand-in for TD.SandBar, the toolbar and menu library that EvtaRa's forms are built with and that
' can't be had here. Each item wraps a Windows Forms ToolStripItem; only the members the program uses.

''' <summary>Something whose child items take their ImageIndex from an image list.</summary>
Friend Interface IItemOwner
    ReadOnly Property ItemImages As ImageList
End Interface

Public Enum ItemImportance
    Normal
    Highest
End Enum

''' <summary>The items of a bar or a menu. Each one is also put into the ToolStrip collection that shows it.</summary>
Public Class ToolbarItemCollection
    Private ReadOnly mList As New List(Of ToolbarItemBase)
    Private ReadOnly mOwner As IItemOwner
    Private ReadOnly mTarget As ToolStripItemCollection
    Private mImages As ImageList

    Friend Sub New(owner As IItemOwner, target As ToolStripItemCollection)
        mOwner = owner
        mTarget = target
    End Sub

    Public Sub AddRange(items As ToolbarItemBase())
        For Each it In items
            mList.Add(it)
            it.Attach(mOwner, mTarget)
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return mList.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Integer) As ToolbarItemBase
        Get
            Return mList(index)
        End Get
    End Property

    ''' <summary>A bar's image list, kept here for ToolBar and MenuBar alike; setting it gives the items their images again.</summary>
    Friend Property Images As ImageList
        Get
            Return mImages
        End Get
        Set(value As ImageList)
            mImages = value
            RefreshImages()
        End Set
    End Property

    Friend Sub RefreshImages()
        For Each it In mList
            it.RefreshImages()
        Next
    End Sub

    ''' <summary>The enabled command item, at any depth, whose Shortcut is key.</summary>
    Friend Function Find(key As Shortcut) As MenuButtonItem
        For Each it In mList
            If Not it.Enabled Then Continue For
            Dim m = TryCast(it, MenuButtonItem)
            If m IsNot Nothing AndAlso m.Shortcut = key AndAlso m.Items.Count = 0 Then Return m
            If it.Kids IsNot Nothing Then
                m = it.Kids.Find(key)
                If m IsNot Nothing Then Return m
            End If
        Next
        Return Nothing
    End Function
End Class

''' <summary>Common base of all items: text, tool tip, image, state, group separator and the Activate event.</summary>
Public MustInherit Class ToolbarItemBase
    Inherits Component
    Implements IItemOwner

    Friend ReadOnly Strip As ToolStripItem
    Friend Kids As ToolbarItemCollection
    Protected FixedImage As Image
    Private mOwner As IItemOwner
    Private mTarget As ToolStripItemCollection
    Private mSeparator As ToolStripSeparator
    Private mVisible As Boolean = True
    Private mEnabled As Boolean = True
    Private mImageIndex As Integer = -1

    Public Event Activate As EventHandler

    Friend Sub New(strip As ToolStripItem)
        Me.Strip = strip
    End Sub

    Friend Sub OnActivate()
        RaiseEvent Activate(Me, EventArgs.Empty)
    End Sub

    Friend ReadOnly Property HasActivateHandlers As Boolean
        Get
            Return ActivateEvent IsNot Nothing
        End Get
    End Property

    Friend ReadOnly Property Owner As IItemOwner
        Get
            Return mOwner
        End Get
    End Property

    Friend Sub Attach(owner As IItemOwner, target As ToolStripItemCollection)
        mOwner = owner
        mTarget = target
        If mSeparator IsNot Nothing Then target.Add(mSeparator)
        target.Add(Strip)
        RefreshImages()
    End Sub

    Public Property Text As String
        Get
            Return Strip.Text
        End Get
        Set(value As String)
            Strip.Text = value
        End Set
    End Property

    Public Property ToolTipText As String
        Get
            Return Strip.ToolTipText
        End Get
        Set(value As String)
            Strip.ToolTipText = value
            ApplyImage()
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return mVisible
        End Get
        Set(value As Boolean)
            mVisible = value
            Strip.Visible = value
            If mSeparator IsNot Nothing Then mSeparator.Visible = value
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return mEnabled
        End Get
        Set(value As Boolean)
            mEnabled = value
            Strip.Enabled = value
            EnabledChanged()
        End Set
    End Property

    Friend Overridable Sub EnabledChanged()
    End Sub

    ''' <summary>A separator line before the item.</summary>
    Public Property BeginGroup As Boolean
        Get
            Return mSeparator IsNot Nothing
        End Get
        Set(value As Boolean)
            If value = BeginGroup Then Return
            If value Then
                mSeparator = New ToolStripSeparator() With {.Visible = mVisible}
                If mTarget IsNot Nothing Then mTarget.Insert(mTarget.IndexOf(Strip), mSeparator)
            Else
                If mTarget IsNot Nothing Then mTarget.Remove(mSeparator)
                mSeparator = Nothing
            End If
        End Set
    End Property

    ''' <summary>Index into the image list of the bar or menu that holds the item.</summary>
    Public Property ImageIndex As Integer
        Get
            Return mImageIndex
        End Get
        Set(value As Integer)
            mImageIndex = value
            ApplyImage()
        End Set
    End Property

    Friend Sub ApplyImage()
        Dim list = If(mOwner Is Nothing, Nothing, mOwner.ItemImages)
        If FixedImage IsNot Nothing Then
            Strip.Image = FixedImage
        ElseIf list IsNot Nothing AndAlso mImageIndex >= 0 AndAlso mImageIndex < list.Images.Count Then
            Strip.Image = list.Images(mImageIndex)
        Else
            Strip.Image = Nothing
        End If
        ' A tool button with no image shows its tool tip as text, so that it can still be seen and clicked.
        If TypeOf Strip Is ToolStripButton OrElse TypeOf Strip Is ToolStripSplitButton Then
            Strip.Text = If(Strip.Image Is Nothing, Strip.ToolTipText, "")
        End If
    End Sub

    Friend Sub RefreshImages()
        ApplyImage()
        If Kids IsNot Nothing Then Kids.RefreshImages()
    End Sub

    Friend Overridable ReadOnly Property ItemImages As ImageList Implements IItemOwner.ItemImages
        Get
            Return If(mOwner Is Nothing, Nothing, mOwner.ItemImages)
        End Get
    End Property
End Class

''' <summary>A command in a menu (or a submenu when it has items of its own).</summary>
Public Class MenuButtonItem
    Inherits ToolbarItemBase

    Friend ReadOnly Buddies As New List(Of ButtonItem)
    Private mShortcut As Shortcut
    Private mIcon As Icon

    Public Sub New()
        MyBase.New(New ToolStripMenuItem())
        Kids = New ToolbarItemCollection(Me, Menu.DropDownItems)
        AddHandler Strip.Click, Sub(s, e)
                                    If Kids.Count = 0 Then OnActivate()
                                End Sub
    End Sub

    Private ReadOnly Property Menu As ToolStripMenuItem
        Get
            Return DirectCast(Strip, ToolStripMenuItem)
        End Get
    End Property

    Public ReadOnly Property Items As ToolbarItemCollection
        Get
            Return Kids
        End Get
    End Property

    Public Property Checked As Boolean
        Get
            Return Menu.Checked
        End Get
        Set(value As Boolean)
            Menu.Checked = value
            For Each b In Buddies
                b.Checked = value
            Next
        End Set
    End Property

    Friend Overrides Sub EnabledChanged()
        For Each b In Buddies
            b.Enabled = Enabled
        Next
    End Sub

    ''' <summary>The key that activates the item; the SandBarManager of the form dispatches it.</summary>
    Public Property Shortcut As Shortcut
        Get
            Return mShortcut
        End Get
        Set(value As Shortcut)
            mShortcut = value
            Menu.ShortcutKeyDisplayString = If(value = Shortcut.None, Nothing, New KeysConverter().ConvertToString(CType(value, Keys)))
        End Set
    End Property

    Public Property Icon As Icon
        Get
            Return mIcon
        End Get
        Set(value As Icon)
            mIcon = value
            FixedImage = If(value Is Nothing, Nothing, value.ToBitmap())
            ApplyImage()
        End Set
    End Property
End Class

''' <summary>A top-level menu of a MenuBar; it can list the MDI child windows of the form.</summary>
Public Class MenuBarItem
    Inherits ToolbarItemBase

    Private ReadOnly mWindowItems As New List(Of ToolStripItem)

    Public Sub New()
        MyBase.New(New ToolStripMenuItem())
        Dim menu = DirectCast(Strip, ToolStripMenuItem)
        Kids = New ToolbarItemCollection(Me, menu.DropDownItems)
        AddHandler menu.DropDownOpening, Sub(s, e) ListWindows(menu)
    End Sub

    Public ReadOnly Property Items As ToolbarItemCollection
        Get
            Return Kids
        End Get
    End Property

    Public Property MdiWindowList As Boolean
    Public Property ShowIconsOnMdiWindowList As Boolean

    Private Sub ListWindows(menu As ToolStripMenuItem)
        For Each w In mWindowItems
            menu.DropDownItems.Remove(w)
        Next
        mWindowItems.Clear()
        Dim bar = TryCast(Owner, MenuBar)
        Dim form = If(bar Is Nothing, Nothing, If(bar.OwnerForm, bar.FindForm()))
        If Not MdiWindowList OrElse form Is Nothing OrElse form.MdiChildren.Length = 0 Then Return
        If menu.DropDownItems.Count > 0 Then mWindowItems.Add(New ToolStripSeparator())
        For Each child In form.MdiChildren
            Dim c = child
            Dim img = If(ShowIconsOnMdiWindowList AndAlso c.Icon IsNot Nothing, c.Icon.ToBitmap(), Nothing)
            mWindowItems.Add(New ToolStripMenuItem(c.Text, img, Sub(s, e) c.Activate()) With {.Checked = c Is form.ActiveMdiChild})
        Next
        menu.DropDownItems.AddRange(mWindowItems.ToArray())
    End Sub
End Class

''' <summary>A menu that is not shown in its bar but popped up at a point.</summary>
Public Class ContextMenuBarItem
    Inherits ToolbarItemBase

    Private ReadOnly mMenu As New ContextMenuStrip()

    Public Sub New()
        MyBase.New(New ToolStripMenuItem() With {.Visible = False})
        Kids = New ToolbarItemCollection(Me, mMenu.Items)
    End Sub

    Public ReadOnly Property Items As ToolbarItemCollection
        Get
            Return Kids
        End Get
    End Property

    ''' <summary>Pops the menu up at position, in control's client coordinates.</summary>
    Public Sub Show(control As Control, position As Point)
        mMenu.Show(control, position)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then mMenu.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>A tool button; with a BuddyMenu it runs that menu item and follows its Enabled and Checked.</summary>
Public Class ButtonItem
    Inherits ToolbarItemBase

    Private mBuddy As MenuButtonItem
    Private mImportance As ItemImportance

    Public Sub New()
        MyBase.New(New ToolStripButton())
        AddHandler Strip.Click, Sub(s, e)
                                    If mBuddy Is Nothing Then OnActivate() Else mBuddy.OnActivate()
                                End Sub
    End Sub

    Public Property BuddyMenu As MenuButtonItem
        Get
            Return mBuddy
        End Get
        Set(value As MenuButtonItem)
            If mBuddy IsNot Nothing Then mBuddy.Buddies.Remove(Me)
            mBuddy = value
            If value IsNot Nothing Then
                value.Buddies.Add(Me)
                Enabled = value.Enabled
                Checked = value.Checked
            End If
        End Set
    End Property

    Public Property Checked As Boolean
        Get
            Return DirectCast(Strip, ToolStripButton).Checked
        End Get
        Set(value As Boolean)
            DirectCast(Strip, ToolStripButton).Checked = value
        End Set
    End Property

    ''' <summary>Highest keeps the button on the bar when the bar is too short for all its items.</summary>
    Public Property ItemImportance As ItemImportance
        Get
            Return mImportance
        End Get
        Set(value As ItemImportance)
            mImportance = value
            Strip.Overflow = If(value = ItemImportance.Highest, ToolStripItemOverflow.Never, ToolStripItemOverflow.AsNeeded)
        End Set
    End Property
End Class

''' <summary>A tool button with a drop-down menu; the button part raises Activate, or opens the menu if nothing handles it.</summary>
Public Class DropDownMenuItem
    Inherits ToolbarItemBase

    Private mMenuImages As ImageList

    Public Sub New()
        MyBase.New(New ToolStripSplitButton())
        Dim button = DirectCast(Strip, ToolStripSplitButton)
        Kids = New ToolbarItemCollection(Me, button.DropDownItems)
        AddHandler button.ButtonClick, Sub(s, e)
                                           If HasActivateHandlers Then OnActivate() Else button.ShowDropDown()
                                       End Sub
    End Sub

    Public ReadOnly Property Items As ToolbarItemCollection
        Get
            Return Kids
        End Get
    End Property

    ''' <summary>The image list of the drop-down menu's items.</summary>
    Public Property MenuImageList As ImageList
        Get
            Return mMenuImages
        End Get
        Set(value As ImageList)
            mMenuImages = value
            Kids.RefreshImages()
        End Set
    End Property

    Friend Overrides ReadOnly Property ItemImages As ImageList
        Get
            Return If(mMenuImages, MyBase.ItemImages)
        End Get
    End Property
End Class

''' <summary>A combo box on a tool bar.</summary>
Public Class ComboBoxItem
    Inherits ToolbarItemBase

    Public Sub New()
        MyBase.New(New ToolStripComboBox())
    End Sub

    Private ReadOnly Property Combo As ToolStripComboBox
        Get
            Return DirectCast(Strip, ToolStripComboBox)
        End Get
    End Property

    Public ReadOnly Property Items As ComboBox.ObjectCollection
        Get
            Return Combo.Items
        End Get
    End Property

    ''' <summary>The text typed in, or of the item selected.</summary>
    Public Property ControlText As String
        Get
            Return Combo.Text
        End Get
        Set(value As String)
            Combo.Text = value
        End Set
    End Property

    Public Property ControlHeight As Integer
        Get
            Return Combo.Height
        End Get
        Set(value As Integer)
            Combo.Size = New Size(Combo.Width, value)
        End Set
    End Property

    Public Property MinimumControlWidth As Integer
        Get
            Return Combo.Width
        End Get
        Set(value As Integer)
            Combo.Size = New Size(value, Combo.Height)
        End Set
    End Property
End Class
