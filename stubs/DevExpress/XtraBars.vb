' Stand-in for DevExpress (XtraBars: bar items, item links, popup menus), written for this project on Windows Forms.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraBars

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Private ReadOnly _item As BarItem
        Private ReadOnly _link As BarItemLink
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            _item = item
            _link = link
        End Sub
        Public ReadOnly Property Item As BarItem
            Get
                Return _item
            End Get
        End Property
        Public ReadOnly Property Link As BarItemLink
            Get
                Return _link
            End Get
        End Property
    End Class

    Public Enum BarButtonStyle
        [Default]
        DropDown
        Check
        CheckDropDown
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Class BarItemLink
        Private ReadOnly _item As BarItem
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            _item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
            Get
                Return _item
            End Get
        End Property
        Public Property BeginGroup As Boolean
    End Class

    ''' <summary>The links of a page group, menu or container; any change re-lays out the ribbons.</summary>
    Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)
        Private ReadOnly _links As New List(Of BarItemLink)

        Public Function Add(ByVal item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            _links.Add(link)
            BarItem.NotifyLayout()
            Return link
        End Function

        Public Sub AddRange(ByVal items As BarItem())
            For Each i As BarItem In items
                _links.Add(New BarItemLink(i, False))
            Next
            BarItem.NotifyLayout()
        End Sub

        Public Sub Remove(ByVal link As BarItemLink)
            _links.Remove(link)
            BarItem.NotifyLayout()
        End Sub

        Public Sub Clear()
            _links.Clear()
            BarItem.NotifyLayout()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _links.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BarItemLink
            Get
                Return _links(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return _links.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _links.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Base of all bar items. The controls that currently show an item are kept in Live and are
    ''' refreshed in place when a property changes.
    ''' </summary>
    Public Class BarItem
        Inherits Component

        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _glyph As Image
        Private _largeGlyph As Image
        Private _imageIndex As Integer = -1
        Private _largeImageIndex As Integer = -1
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Live As New List(Of Control)
        Friend Ribbon As RibbonControl

        ''' <summary>Raised when an item's visibility or a link list changed (the ribbons re-lay out).</summary>
        Friend Shared Event LayoutChanged As EventHandler

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemDoubleClick As ItemClickEventHandler

        Friend Shared Sub NotifyLayout()
            RaiseEvent LayoutChanged(Nothing, EventArgs.Empty)
        End Sub

        Public Property Name As String
        Public Property Id As Integer
        Public Property Tag As Object
        ''' <summary>
        ''' Hint is only stored in this stub and no tooltip is ever shown for it, whereas DevExpress
        ''' shows an item's Hint as a tooltip when the pointer rests on the item.
        ''' </summary>
        Public Property Hint As String

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                RefreshLive()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                RefreshLive()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(ByVal value As Image)
                _glyph = value
                RefreshLive()
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return _largeGlyph
            End Get
            Set(ByVal value As Image)
                _largeGlyph = value
                RefreshLive()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value
                RefreshLive()
            End Set
        End Property

        Public Property LargeImageIndex As Integer
            Get
                Return _largeImageIndex
            End Get
            Set(ByVal value As Integer)
                _largeImageIndex = value
                RefreshLive()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(ByVal value As BarItemVisibility)
                _visibility = value
                NotifyLayout()
            End Set
        End Property

        Friend ReadOnly Property IsVisible As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Friend Function SmallImage() As Image
            If _glyph IsNot Nothing Then Return _glyph
            Return ImageFrom(If(Ribbon IsNot Nothing, Ribbon.Images, Nothing), _imageIndex)
        End Function

        Friend Function LargeImage() As Image
            If _largeGlyph IsNot Nothing Then Return _largeGlyph
            Return ImageFrom(If(Ribbon IsNot Nothing, Ribbon.LargeImages, Nothing), _largeImageIndex)
        End Function

        Private Shared Function ImageFrom(ByVal images As Object, ByVal index As Integer) As Image
            Dim col As DevExpress.Utils.ImageCollection = TryCast(images, DevExpress.Utils.ImageCollection)
            If col IsNot Nothing AndAlso index >= 0 AndAlso index < col.Images.Count Then Return col.Images(index)
            Dim il As ImageList = TryCast(images, ImageList)
            If il IsNot Nothing AndAlso index >= 0 AndAlso index < il.Images.Count Then Return il.Images(index)
            Return Nothing
        End Function

        Friend Sub Register(ByVal c As Control)
            Live.Add(c)
            AddHandler c.Disposed, Sub() Live.Remove(c)
            UpdateControl(c)
        End Sub

        Protected Sub RefreshLive()
            For Each c As Control In Live.ToArray()
                If Not c.IsDisposed Then UpdateControl(c)
            Next
        End Sub

        ''' <summary>Makes the control that shows this item in a ribbon group or status bar.</summary>
        Friend Overridable Function CreateControl(ByVal large As Boolean) As Control
            Dim b As New ItemButton(Me, large)
            Register(b)
            Return b
        End Function

        ''' <summary>Copies the item's state onto one of its live controls.</summary>
        Friend Overridable Sub UpdateControl(ByVal c As Control)
            c.Enabled = _enabled
            Dim b As ItemButton = TryCast(c, ItemButton)
            If b IsNot Nothing Then b.ShowItem()
        End Sub

        Friend Overridable ReadOnly Property HasLargeImage As Boolean
            Get
                Return LargeImage() IsNot Nothing
            End Get
        End Property

        ''' <summary>A click on a control or menu entry of this item.</summary>
        Friend Overridable Sub OnLinkClick(ByVal anchor As Control)
            RaiseItemClick()
        End Sub

        Friend Sub RaiseItemClick()
            ' The event arguments always carry Nothing as Link in this stub, so handlers cannot
            ' tell which link was clicked; DevExpress passes the link that raised the click.
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub

        Friend Sub RaiseItemDoubleClick()
            RaiseEvent ItemDoubleClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub

        ''' <summary>The menu entry that shows this item in a popup menu.</summary>
        Friend Overridable Function CreateMenuItem() As ToolStripItem
            Dim mi As New ToolStripMenuItem(Caption, SmallImage())
            mi.Enabled = Enabled
            AddHandler mi.Click, Sub() OnLinkClick(Nothing)
            Return mi
        End Function
    End Class

    ''' <summary>Button-like items: Down state, GroupIndex radio groups.</summary>
    Public Class BarBaseButtonItem
        Inherits BarItem
        Private _down As Boolean
        Private _groupIndex As Integer
        ''' <summary>
        ''' Radio groups here span every button item in the process: any two items with the same
        ''' non-zero GroupIndex release each other, even on different ribbons or forms. DevExpress
        ''' scopes a GroupIndex group to the items of one bar manager or ribbon.
        ''' </summary>
        Private Shared ReadOnly _grouped As New List(Of WeakReference)

        Public Property AllowAllUp As Boolean

        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(ByVal value As Integer)
                _groupIndex = value
                If value <> 0 Then
                    _grouped.RemoveAll(Function(w) Not w.IsAlive OrElse w.Target Is Me)
                    _grouped.Add(New WeakReference(Me))
                End If
            End Set
        End Property

        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(ByVal value As Boolean)
                If value = _down Then Return
                If value AndAlso _groupIndex <> 0 Then
                    For Each w As WeakReference In _grouped.ToArray()
                        Dim other As BarBaseButtonItem = TryCast(w.Target, BarBaseButtonItem)
                        If other IsNot Nothing AndAlso other IsNot Me AndAlso other._groupIndex = _groupIndex Then other.Down = False
                    Next
                End If
                _down = value
                RefreshLive()
                OnDownChanged()
            End Set
        End Property

        Protected Overridable Sub OnDownChanged()
        End Sub

        Protected Overridable ReadOnly Property IsCheckStyle As Boolean
            Get
                Return _groupIndex <> 0
            End Get
        End Property

        ''' <summary>Toggles Down as a click does: a pressed radio button stays down.</summary>
        Protected Sub ToggleDown()
            If _down AndAlso _groupIndex <> 0 AndAlso Not AllowAllUp Then Return
            Down = Not _down
        End Sub

        Friend Overrides Sub OnLinkClick(ByVal anchor As Control)
            If IsCheckStyle Then ToggleDown()
            MyBase.OnLinkClick(anchor)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarBaseButtonItem

        Public Property ButtonStyle As BarButtonStyle
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As Object
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All

        Protected Overrides ReadOnly Property IsCheckStyle As Boolean
            Get
                Return ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown OrElse GroupIndex <> 0
            End Get
        End Property

        Friend ReadOnly Property HasDropDown As Boolean
            Get
                Return DropDownControl IsNot Nothing
            End Get
        End Property

        ''' <summary>Opens the drop-down (PopupMenu or GalleryDropDown) under the given control.</summary>
        Friend Sub OpenDropDown(ByVal anchor As Control)
            Dim menu As PopupMenu = TryCast(DropDownControl, PopupMenu)
            If menu IsNot Nothing AndAlso anchor IsNot Nothing Then menu.ShowPopupUnder(anchor)
        End Sub

        Friend Overrides Sub OnLinkClick(ByVal anchor As Control)
            If HasDropDown AndAlso ActAsDropDown Then
                OpenDropDown(anchor)
                Return
            End If
            MyBase.OnLinkClick(anchor)
        End Sub

        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim mi As ToolStripMenuItem = DirectCast(MyBase.CreateMenuItem(), ToolStripMenuItem)
            mi.Checked = Down
            Return mi
        End Function

        Friend Overrides ReadOnly Property HasLargeImage As Boolean
            Get
                Return MyBase.HasLargeImage AndAlso (RibbonStyle And DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large) <> 0
            End Get
        End Property
    End Class

    Public Class BarCheckItem
        Inherits BarBaseButtonItem

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return Down
            End Get
            Set(ByVal value As Boolean)
                Down = value
            End Set
        End Property

        Protected Overrides Sub OnDownChanged()
            RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub

        Protected Overrides ReadOnly Property IsCheckStyle As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Function CreateControl(ByVal large As Boolean) As Control
            If large Then Return MyBase.CreateControl(large)
            Dim cb As New CheckBox()
            cb.AutoCheck = False
            cb.AutoSize = True
            cb.TextImageRelation = TextImageRelation.ImageBeforeText
            AddHandler cb.Click, Sub() OnLinkClick(cb)
            Register(cb)
            Return cb
        End Function

        Friend Overrides Sub UpdateControl(ByVal c As Control)
            MyBase.UpdateControl(c)
            Dim cb As CheckBox = TryCast(c, CheckBox)
            If cb IsNot Nothing AndAlso TypeOf c IsNot ItemButton Then
                cb.Text = Caption
                cb.Image = SmallImage()
                cb.Checked = Checked
            End If
        End Sub

        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim mi As ToolStripMenuItem = DirectCast(MyBase.CreateMenuItem(), ToolStripMenuItem)
            mi.Checked = Checked
            Return mi
        End Function
    End Class

    ''' <summary>A caption (label) item.</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Private _useOwnFont As Boolean
        Private _ownFont As Font

        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public Property Width As Integer

        Public Property UseOwnFont As Boolean
            Get
                Return _useOwnFont
            End Get
            Set(ByVal value As Boolean)
                _useOwnFont = value
                RefreshLive()
            End Set
        End Property

        Public Property OwnFont As Font
            Get
                Return _ownFont
            End Get
            Set(ByVal value As Font)
                _ownFont = value
                RefreshLive()
            End Set
        End Property

        Friend Overrides Function CreateControl(ByVal large As Boolean) As Control
            Dim l As New Label()
            l.AutoSize = True
            l.BackColor = Color.Transparent
            l.Padding = New Padding(2, 3, 2, 0)
            l.ImageAlign = ContentAlignment.MiddleLeft
            Register(l)
            Return l
        End Function

        Friend Overrides Sub UpdateControl(ByVal c As Control)
            MyBase.UpdateControl(c)
            Dim l As Label = TryCast(c, Label)
            If l Is Nothing Then Return
            l.Text = Caption
            l.Image = SmallImage()
            If l.Image IsNot Nothing Then l.Padding = New Padding(l.Image.Width + 4, 3, 2, 0)
            l.Font = If(_useOwnFont AndAlso _ownFont IsNot Nothing, _ownFont, Control.DefaultFont)
        End Sub
    End Class

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    ''' <summary>An item that hosts an editor made from its repository item (Edit).</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Private _edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Private _width As Integer = 100

        Public Event EditValueChanged As EventHandler

        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _edit
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _edit = value
                NotifyLayout()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                NotifyLayout()
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                RefreshLive()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateControl(ByVal large As Boolean) As Control
            Dim host As New FlowLayoutPanel()
            host.AutoSize = True
            host.WrapContents = False
            host.Margin = New Padding(0)
            host.Padding = New Padding(0)
            Dim lbl As New Label()
            lbl.AutoSize = True
            lbl.Margin = New Padding(2, 4, 2, 0)
            host.Controls.Add(lbl)
            Dim repo As DevExpress.XtraEditors.Repository.RepositoryItem = If(_edit, New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit())
            Dim editor As DevExpress.XtraEditors.BaseEdit = repo.CreateEditor()
            editor.Width = _width
            editor.Margin = New Padding(1)
            editor.SetValueSilently(_value)
            AddHandler editor.EditValueChanged, Sub(s, e) EditValue = editor.EditValue
            host.Controls.Add(editor)
            host.Tag = editor
            Register(host)
            Return host
        End Function

        Friend Overrides Sub UpdateControl(ByVal c As Control)
            MyBase.UpdateControl(c)
            If c.Controls.Count < 2 Then Return
            Dim lbl As Control = c.Controls(0)
            lbl.Text = Caption
            lbl.Visible = Caption <> ""
            Dim editor As DevExpress.XtraEditors.BaseEdit = TryCast(c.Tag, DevExpress.XtraEditors.BaseEdit)
            If editor IsNot Nothing AndAlso Not Object.Equals(editor.EditValue, _value) Then editor.SetValueSilently(_value)
        End Sub

        Friend Overrides ReadOnly Property HasLargeImage As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>A button that opens its ItemLinks as a menu.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Private ReadOnly _links As New BarItemLinkCollection()
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Public Sub AddItem(ByVal item As BarItem)
            _links.Add(item)
        End Sub
        Friend Overrides Sub OnLinkClick(ByVal anchor As Control)
            MyBase.OnLinkClick(anchor)
            If anchor IsNot Nothing Then PopupMenu.ShowLinks(_links, anchor)
        End Sub
        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim mi As ToolStripMenuItem = DirectCast(MyBase.CreateMenuItem(), ToolStripMenuItem)
            For Each l As BarItemLink In _links
                If l.Item.IsVisible Then mi.DropDownItems.Add(l.Item.CreateMenuItem())
            Next
            Return mi
        End Function
    End Class

    ''' <summary>Its links are shown in place of the item.</summary>
    Public Class BarLinkContainerItem
        Inherits BarItem
        Private ReadOnly _links As New BarItemLinkCollection()
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
    End Class

    ''' <summary>Its links are shown as one row of small buttons.</summary>
    Public Class BarButtonGroup
        Inherits BarItem
        Private ReadOnly _links As New BarItemLinkCollection()
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property

        Friend Overrides Function CreateControl(ByVal large As Boolean) As Control
            Dim row As New FlowLayoutPanel()
            row.AutoSize = True
            row.WrapContents = False
            row.Margin = New Padding(0)
            row.Padding = New Padding(0)
            For Each l As BarItemLink In _links
                If Not l.Item.IsVisible Then Continue For
                l.Item.Ribbon = Ribbon
                Dim c As Control = l.Item.CreateControl(False)
                c.Margin = New Padding(0)
                Dim b As ItemButton = TryCast(c, ItemButton)
                If b IsNot Nothing Then b.IconOnly = b.Item.SmallImage() IsNot Nothing : b.ShowItem()
                row.Controls.Add(c)
            Next
            Register(row)
            Return row
        End Function

        Friend Overrides ReadOnly Property HasLargeImage As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class BarListItem
        Inherits BarItem
        Public Property Strings As New List(Of String)
    End Class

    ''' <summary>A menu of bar item links, shown as a context menu.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _links As New BarItemLinkCollection()

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name As String
        Public Property Ribbon As RibbonControl

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property

        ''' <summary>Shows the popup under (or beside) the given control.</summary>
        Friend Overridable Sub ShowPopupUnder(ByVal anchor As Control)
            ShowLinks(_links, anchor)
        End Sub

        Public Sub ShowPopup(ByVal screenPoint As Point)
            Dim menu As ContextMenuStrip = BuildMenu(_links)
            menu.Show(screenPoint)
        End Sub

        Friend Shared Sub ShowLinks(ByVal links As BarItemLinkCollection, ByVal anchor As Control)
            Dim menu As ContextMenuStrip = BuildMenu(links)
            menu.Show(anchor, New Point(0, anchor.Height))
        End Sub

        Private Shared Function BuildMenu(ByVal links As BarItemLinkCollection) As ContextMenuStrip
            Dim menu As New ContextMenuStrip()
            For Each l As BarItemLink In links
                If Not l.Item.IsVisible Then Continue For
                If l.BeginGroup AndAlso menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator())
                menu.Items.Add(l.Item.CreateMenuItem())
            Next
            If menu.Items.Count = 0 Then menu.Items.Add(New ToolStripMenuItem("(empty)") With {.Enabled = False})
            Return menu
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel shown inside popups (the application menu's right pane).</summary>
    Public Class PopupControlContainer
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            ' Shown only inside its popup.
            Visible = False
        End Sub
        Public Property Ribbon As RibbonControl
        ''' <summary>
        ''' ShowCloseButton and ShowSizeGrip are only stored in this stub, so no close button or
        ''' size grip is ever drawn; DevExpress adds them to the popup when they are set.
        ''' </summary>
        Public Property ShowCloseButton As Boolean
        Public Property ShowSizeGrip As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Holds the look and feel applied to the bars (the program's ribbon).</summary>
    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        ''' <summary>
        ''' Every controller returns the shared default look and feel here, so a change made through
        ''' any controller applies program-wide. In DevExpress each BarAndDockingController has its
        ''' own LookAndFeel, which can differ from the default.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return DevExpress.LookAndFeel.UserLookAndFeel.Default
            End Get
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' The control of a button-like item: a push button (a toggle when Down), with the large image
    ''' above the caption or the small one before it, and a drop-down arrow when the item has one.
    ''' </summary>
    Friend Class ItemButton
        Inherits CheckBox
        Friend ReadOnly Item As BarItem
        Private ReadOnly _large As Boolean
        Friend IconOnly As Boolean
        Private _lastClick As DateTime = DateTime.MinValue
        Private Const ArrowSize As Integer = 12

        Friend Sub New(ByVal item As BarItem, ByVal large As Boolean)
            Me.Item = item
            _large = large
            Appearance = Windows.Forms.Appearance.Button
            AutoCheck = False
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            FlatAppearance.CheckedBackColor = skin.ButtonDark
            FlatAppearance.MouseOverBackColor = skin.ButtonLight
            FlatAppearance.MouseDownBackColor = skin.ButtonDark
            BackColor = Color.Transparent
            Margin = New Padding(1)
            If large Then
                TextImageRelation = TextImageRelation.ImageAboveText
                ImageAlign = ContentAlignment.TopCenter
                TextAlign = ContentAlignment.BottomCenter
            Else
                TextImageRelation = TextImageRelation.ImageBeforeText
                ImageAlign = ContentAlignment.MiddleLeft
                TextAlign = ContentAlignment.MiddleLeft
            End If
        End Sub

        Private ReadOnly Property DropDownItem As BarButtonItem
            Get
                Dim b As BarButtonItem = TryCast(Item, BarButtonItem)
                If b IsNot Nothing AndAlso b.HasDropDown Then Return b
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property HasArrow As Boolean
            Get
                Return DropDownItem IsNot Nothing OrElse TypeOf Item Is BarSubItem
            End Get
        End Property

        Friend Sub ShowItem()
            Dim img As Image = If(_large, Item.LargeImage(), Item.SmallImage())
            Image = img
            Text = If(IconOnly, "", Item.Caption)
            Dim bb As BarBaseButtonItem = TryCast(Item, BarBaseButtonItem)
            Checked = bb IsNot Nothing AndAlso bb.Down
            Dim tw As Integer = If(Text = "", 0, TextRenderer.MeasureText(Text, Font).Width)
            Dim arrow As Integer = If(HasArrow, ArrowSize, 0)
            If _large Then
                Size = New Size(Math.Max(48, Math.Max(tw, If(img Is Nothing, 0, img.Width)) + 10 + arrow), 66)
            Else
                Size = New Size(If(img Is Nothing, 0, img.Width + 4) + tw + 10 + arrow, 22)
            End If
        End Sub

        Private Function InArrow(ByVal p As Point) As Boolean
            Return HasArrow AndAlso p.X >= Width - ArrowSize - 2
        End Function

        Private _pendingArrow As Boolean

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _pendingArrow = e.Button = MouseButtons.Left AndAlso InArrow(e.Location)
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim now As DateTime = DateTime.Now
            Dim isDouble As Boolean = (now - _lastClick).TotalMilliseconds <= SystemInformation.DoubleClickTime
            _lastClick = If(isDouble, DateTime.MinValue, now)
            Dim arrowClick As Boolean = _pendingArrow
            _pendingArrow = False
            If arrowClick Then
                OpenDrop()
                Return
            End If
            Item.OnLinkClick(Me)
            If isDouble AndAlso Not IsDisposed Then Item.RaiseItemDoubleClick()
        End Sub

        Private Sub OpenDrop()
            Dim b As BarButtonItem = DropDownItem
            If b IsNot Nothing Then
                b.OpenDropDown(Me)
            Else
                Item.OnLinkClick(Me)
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.F4 Then
                If HasArrow Then OpenDrop() : e.Handled = True
            ElseIf e.KeyCode = Keys.Enter Then
                OnClick(EventArgs.Empty)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter OrElse (HasArrow AndAlso keyData = Keys.Down) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If HasArrow Then
                Dim x As Integer = Width - ArrowSize + 1
                Dim y As Integer = Height \ 2 - 2
                Dim pts As Point() = {New Point(x, y), New Point(x + 7, y), New Point(x + 3, y + 4)}
                pevent.Graphics.FillPolygon(If(Enabled, Brushes.Black, Brushes.Gray), pts)
            End If
            If Focused Then ControlPaint.DrawFocusRectangle(pevent.Graphics, New Rectangle(1, 1, Width - 2, Height - 2))
        End Sub
    End Class

End Namespace
