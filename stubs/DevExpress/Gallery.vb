' Stand-in for DevExpress (ribbon galleries: GalleryDropDown, RibbonGalleryBarItem, gallery items and their custom drawing), written for this project on Windows Forms.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Ribbon.ViewInfo

Namespace DevExpress.XtraBars.Ribbon

    Public Delegate Sub GalleryItemClickEventHandler(ByVal sender As Object, ByVal e As GalleryItemClickEventArgs)
    Public Delegate Sub GalleryItemCustomDrawEventHandler(ByVal sender As Object, ByVal e As GalleryItemCustomDrawEventArgs)

    Public Class GalleryItemClickEventArgs
        Inherits EventArgs
        Private ReadOnly _gallery As BaseGallery
        Private ReadOnly _item As GalleryItem
        Public Sub New(ByVal gallery As BaseGallery, ByVal item As GalleryItem)
            _gallery = gallery
            _item = item
        End Sub
        Public ReadOnly Property Gallery As BaseGallery
            Get
                Return _gallery
            End Get
        End Property
        Public ReadOnly Property Item As GalleryItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Class GalleryItemCustomDrawEventArgs
        Inherits EventArgs
        Private ReadOnly _cache As GraphicsCache
        Private ReadOnly _item As GalleryItem
        Private ReadOnly _info As GalleryItemViewInfo
        Private ReadOnly _bounds As Rectangle
        Public Sub New(ByVal cache As GraphicsCache, ByVal info As GalleryItemViewInfo, ByVal bounds As Rectangle)
            _cache = cache
            _info = info
            _item = info.Item
            _bounds = bounds
        End Sub
        Public ReadOnly Property Cache As GraphicsCache
            Get
                Return _cache
            End Get
        End Property
        Public ReadOnly Property Item As GalleryItem
            Get
                Return _item
            End Get
        End Property
        Public ReadOnly Property ItemInfo As Object
            Get
                Return _info
            End Get
        End Property
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return _bounds
            End Get
        End Property
        Public Property Handled As Boolean
    End Class

    ''' <summary>One entry of a gallery. Any change repaints the galleries showing it.</summary>
    Public Class GalleryItem
        Private _caption As String = ""
        Private _description As String = ""
        Private _image As Image
        Private _hoverImage As Image
        Private _checked As Boolean
        Private _visible As Boolean = True

        ''' <summary>Raised when any gallery item or group changes (views repaint or re-lay out).</summary>
        Friend Shared Event AnyChanged As EventHandler

        Friend Shared Sub Notify()
            RaiseEvent AnyChanged(Nothing, EventArgs.Empty)
        End Sub

        Public Sub New()
        End Sub

        Public Property Tag As Object
        Public Property Hint As String

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                Notify()
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = If(value, "")
                Notify()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                Notify()
            End Set
        End Property

        Public Property HoverImage As Image
            Get
                Return _hoverImage
            End Get
            Set(ByVal value As Image)
                _hoverImage = value
                Notify()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                If _checked = value Then Return
                _checked = value
                Notify()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Notify()
            End Set
        End Property
    End Class

    Public Class GalleryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GalleryItem)
        Public Sub AddRange(ByVal items As GalleryItem())
            For Each i As GalleryItem In items
                MyBase.Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GalleryItem)
            MyBase.InsertItem(index, item)
            GalleryItem.Notify()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            GalleryItem.Notify()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            GalleryItem.Notify()
        End Sub
    End Class

    Public Class GalleryItemGroup
        Private _caption As String = ""
        Private _visible As Boolean = True
        Private ReadOnly _items As New GalleryItemCollection()

        Public Sub New()
        End Sub

        Public Property Tag As Object

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                GalleryItem.Notify()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                GalleryItem.Notify()
            End Set
        End Property

        Public ReadOnly Property Items As GalleryItemCollection
            Get
                Return _items
            End Get
        End Property
    End Class

    Public Class GalleryItemGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of GalleryItemGroup)
        Private ReadOnly _gallery As BaseGallery
        Friend Sub New(ByVal gallery As BaseGallery)
            _gallery = gallery
        End Sub
        Public ReadOnly Property Gallery As BaseGallery
            Get
                Return _gallery
            End Get
        End Property
        Public Sub AddRange(ByVal groups As GalleryItemGroup())
            For Each g As GalleryItemGroup In groups
                MyBase.Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GalleryItemGroup)
            MyBase.InsertItem(index, item)
            GalleryItem.Notify()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            GalleryItem.Notify()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            GalleryItem.Notify()
        End Sub
    End Class

    ''' <summary>The owner of a gallery (drop-down or ribbon item) that raises its events.</summary>
    Friend Interface IGalleryOwner
        Sub OnGalleryItemClick(ByVal e As GalleryItemClickEventArgs)
        Sub OnCustomDrawItemImage(ByVal e As GalleryItemCustomDrawEventArgs)
        Sub OnCustomDrawItemText(ByVal e As GalleryItemCustomDrawEventArgs)
    End Interface

    ''' <summary>Groups of items shown in a grid of cells (image, caption and description).</summary>
    Public Class BaseGallery
        Private ReadOnly _groups As GalleryItemGroupCollection
        Private _showGroupCaption As Boolean = True
        Private _showItemText As Boolean = True
        Private _imageSize As Size = Size.Empty
        Friend ReadOnly Owner As IGalleryOwner
        Friend VisibleItem As GalleryItem

        Public Event ItemClick As GalleryItemClickEventHandler

        Friend Sub New(ByVal owner As IGalleryOwner)
            Me.Owner = owner
            _groups = New GalleryItemGroupCollection(Me)
        End Sub

        Public ReadOnly Property Groups As GalleryItemGroupCollection
            Get
                Return _groups
            End Get
        End Property

        Public Property ShowGroupCaption As Boolean
            Get
                Return _showGroupCaption
            End Get
            Set(ByVal value As Boolean)
                _showGroupCaption = value
                GalleryItem.Notify()
            End Set
        End Property

        Public Property ShowItemText As Boolean
            Get
                Return _showItemText
            End Get
            Set(ByVal value As Boolean)
                _showItemText = value
                GalleryItem.Notify()
            End Set
        End Property

        Public Property ImageSize As Size
            Get
                Return _imageSize
            End Get
            Set(ByVal value As Size)
                _imageSize = value
                GalleryItem.Notify()
            End Set
        End Property

        Public Property ColumnCount As Integer
        Public Property RowCount As Integer

        ''' <summary>Scrolls the galleries showing this gallery so the item is in view.</summary>
        Public Sub MakeVisible(ByVal item As GalleryItem)
            VisibleItem = item
            GalleryItem.Notify()
        End Sub

        Friend Sub RaiseItemClick(ByVal item As GalleryItem)
            Dim e As New GalleryItemClickEventArgs(Me, item)
            RaiseEvent ItemClick(Me, e)
            If Owner IsNot Nothing Then Owner.OnGalleryItemClick(e)
        End Sub

        ''' <summary>The image cell size: ImageSize when set, else the first image's size, else 32x32.</summary>
        Friend Function CellImageSize() As Size
            If Not _imageSize.IsEmpty Then Return _imageSize
            For Each g As GalleryItemGroup In _groups
                For Each i As GalleryItem In g.Items
                    If i.Image IsNot Nothing Then Return New Size(Math.Min(i.Image.Width, 160), Math.Min(i.Image.Height, 120))
                Next
            Next
            Return New Size(32, 32)
        End Function
    End Class

    Public Class InDropDownGallery
        Inherits BaseGallery
        Friend Sub New(ByVal owner As IGalleryOwner)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class InRibbonGallery
        Inherits BaseGallery
        Friend Sub New(ByVal owner As IGalleryOwner)
            MyBase.New(owner)
        End Sub
    End Class

    ''' <summary>A gallery shown as a drop-down (a popup window listing the items).</summary>
    Public Class GalleryDropDown
        Inherits PopupMenu
        Implements IGalleryOwner
        Private ReadOnly _gallery As InDropDownGallery
        Private _window As PopupWindow

        Public Event GalleryItemClick As GalleryItemClickEventHandler
        Public Event ItemClick As GalleryItemClickEventHandler
        Public Event CustomDrawItemImage As GalleryItemCustomDrawEventHandler
        Public Event CustomDrawItemText As GalleryItemCustomDrawEventHandler

        Public Sub New()
            _gallery = New InDropDownGallery(Me)
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
            _gallery = New InDropDownGallery(Me)
        End Sub

        Public ReadOnly Property Gallery As InDropDownGallery
            Get
                Return _gallery
            End Get
        End Property

        ''' <summary>
        ''' BeginUpdate does nothing in this stub, so every change made before EndUpdate still makes
        ''' each open gallery view re-lay out on its own. In DevExpress, a BeginUpdate/EndUpdate
        ''' pair holds updates back until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            GalleryItem.Notify()
        End Sub

        Friend Overrides Sub ShowPopupUnder(ByVal anchor As Control)
            If _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Close()
            Dim cols As Integer = _gallery.ColumnCount
            If cols <= 0 Then cols = 5
            Dim view As New GalleryView(_gallery, cols)
            Dim scroller As New Panel()
            scroller.AutoScroll = True
            scroller.Controls.Add(view)
            scroller.Size = New Size(view.Width + SystemInformation.VerticalScrollBarWidth + 2, Math.Min(view.Height, 420))
            _window = New PopupWindow(scroller)
            _window.ShowAt(anchor, anchor.PointToScreen(New Point(0, anchor.Height)))
            view.Focus()
            view.ScrollToVisibleItem()
        End Sub

        Private Sub OnGalleryItemClick(ByVal e As GalleryItemClickEventArgs) Implements IGalleryOwner.OnGalleryItemClick
            If _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Close()
            RaiseEvent GalleryItemClick(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Private Sub OnCustomDrawItemImage(ByVal e As GalleryItemCustomDrawEventArgs) Implements IGalleryOwner.OnCustomDrawItemImage
            RaiseEvent CustomDrawItemImage(Me, e)
        End Sub

        Private Sub OnCustomDrawItemText(ByVal e As GalleryItemCustomDrawEventArgs) Implements IGalleryOwner.OnCustomDrawItemText
            RaiseEvent CustomDrawItemText(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' Paints a gallery's visible groups as rows of item cells. Custom-draw events are raised for
    ''' each item's image and text; a click or Enter on an item raises the item click.
    ''' </summary>
    Friend Class GalleryView
        Inherits Control
        Private Const CaptionHeight As Integer = 20
        Private ReadOnly _gallery As BaseGallery
        Private ReadOnly _columns As Integer
        Private ReadOnly _cells As New List(Of GalleryItemViewInfo)
        Private ReadOnly _captions As New List(Of KeyValuePair(Of String, Rectangle))
        Private ReadOnly _tip As New ToolTip()
        Private ReadOnly _changed As EventHandler = AddressOf OnGalleryChanged
        Private _hot As Integer = -1
        Private _focusIndex As Integer = -1
        Private _pending As Boolean
        Private _lastVisibleItem As GalleryItem
        ''' <summary>When above 0, cells are made no taller than this (images shrink to fit).</summary>
        Friend MaxCellHeight As Integer

        Friend Sub New(ByVal gallery As BaseGallery, ByVal columns As Integer)
            _gallery = gallery
            _columns = Math.Max(1, columns)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            TabStop = True
            AddHandler GalleryItem.AnyChanged, _changed
            Relayout()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler GalleryItem.AnyChanged, _changed
            _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub OnGalleryChanged(ByVal sender As Object, ByVal e As EventArgs)
            If IsDisposed OrElse _pending Then Return
            If IsHandleCreated Then
                _pending = True
                BeginInvoke(New MethodInvoker(Sub()
                                                  _pending = False
                                                  If IsDisposed Then Return
                                                  Relayout()
                                                  ScrollToVisibleItem()
                                                  Invalidate()
                                              End Sub))
            Else
                Relayout()
            End If
        End Sub

        Private Function TextLines() As Integer
            If Not _gallery.ShowItemText Then Return 0
            For Each g As GalleryItemGroup In _gallery.Groups
                For Each i As GalleryItem In g.Items
                    If i.Description <> "" Then Return 2
                Next
            Next
            Return 1
        End Function

        Private Function ImageBox() As Size
            Dim img As Size = _gallery.CellImageSize()
            Dim room As Integer = MaxCellHeight - 10 - TextLines() * 15
            If MaxCellHeight > 0 AndAlso img.Height > room AndAlso room > 4 Then
                img = New Size(Math.Max(1, img.Width * room \ img.Height), room)
            End If
            Return img
        End Function

        Friend ReadOnly Property CellSize As Size
            Get
                Dim img As Size = ImageBox()
                Dim lines As Integer = TextLines()
                Dim w As Integer = img.Width + 12
                If lines > 0 Then w = Math.Max(w, 84)
                Return New Size(w, img.Height + 10 + lines * 15)
            End Get
        End Property

        ''' <summary>Computes every cell's bounds and sizes the view to its content.</summary>
        Friend Sub Relayout()
            _cells.Clear()
            _captions.Clear()
            Dim cell As Size = CellSize
            Dim img As Size = ImageBox()
            Dim y As Integer = 0
            For Each g As GalleryItemGroup In _gallery.Groups
                If Not g.Visible Then Continue For
                If _gallery.ShowGroupCaption AndAlso g.Caption <> "" Then
                    _captions.Add(New KeyValuePair(Of String, Rectangle)(g.Caption, New Rectangle(0, y, _columns * cell.Width, CaptionHeight)))
                    y += CaptionHeight
                End If
                Dim col As Integer = 0
                For Each it As GalleryItem In g.Items
                    If Not it.Visible Then Continue For
                    Dim r As New Rectangle(col * cell.Width, y, cell.Width, cell.Height)
                    Dim info As New GalleryItemViewInfo(it, r)
                    info.ImageBounds = New Rectangle(r.X + (r.Width - img.Width) \ 2, r.Y + 4, img.Width, img.Height)
                    Dim ty As Integer = info.ImageBounds.Bottom + 3
                    If _gallery.ShowItemText Then
                        info.CaptionBounds = New Rectangle(r.X + 3, ty, r.Width - 6, 15)
                        If it.Description <> "" Then info.DescriptionBounds = New Rectangle(r.X + 3, ty + 15, r.Width - 6, 15)
                    End If
                    _cells.Add(info)
                    col += 1
                    If col = _columns Then col = 0 : y += cell.Height
                Next
                If col > 0 Then y += cell.Height
            Next
            Size = New Size(_columns * cell.Width, Math.Max(y, cell.Height))
            If _focusIndex >= _cells.Count Then _focusIndex = _cells.Count - 1
        End Sub

        ''' <summary>Scrolls the parent panel to the item last passed to MakeVisible.</summary>
        Friend Sub ScrollToVisibleItem()
            Dim item As GalleryItem = _gallery.VisibleItem
            Dim sp As ScrollableControl = TryCast(Parent, ScrollableControl)
            If item Is Nothing OrElse sp Is Nothing Then Return
            For Each c As GalleryItemViewInfo In _cells
                If c.Item Is item Then
                    sp.AutoScrollPosition = New Point(0, Math.Max(0, c.Bounds.Y - 2))
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            Using cache As New GraphicsCache(e.Graphics)
                For Each cap As KeyValuePair(Of String, Rectangle) In _captions
                    Using br As New SolidBrush(skin.PanelDark)
                        e.Graphics.FillRectangle(br, cap.Value)
                    End Using
                    TextRenderer.DrawText(e.Graphics, cap.Key, New Font(Font, FontStyle.Bold), Rectangle.Inflate(cap.Value, -4, 0), skin.TextColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                Next
                For i As Integer = 0 To _cells.Count - 1
                    Dim info As GalleryItemViewInfo = _cells(i)
                    If Not e.ClipRectangle.IntersectsWith(info.Bounds) Then Continue For
                    Dim it As GalleryItem = info.Item
                    If it.Checked Then
                        e.Graphics.FillRectangle(cache.GetSolidBrush(Color.FromArgb(255, 214, 140)), info.Bounds)
                    ElseIf i = _hot Then
                        e.Graphics.FillRectangle(cache.GetSolidBrush(Color.FromArgb(255, 236, 180)), info.Bounds)
                    End If
                    If i = _focusIndex AndAlso Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, Rectangle.Inflate(info.Bounds, -1, -1))
                    Dim de As New GalleryItemCustomDrawEventArgs(cache, info, info.ImageBounds)
                    If _gallery.Owner IsNot Nothing Then _gallery.Owner.OnCustomDrawItemImage(de)
                    If Not de.Handled Then
                        Dim img As Image = If(i = _hot AndAlso it.HoverImage IsNot Nothing, it.HoverImage, it.Image)
                        If img IsNot Nothing Then e.Graphics.DrawImage(img, Fit(img, info.ImageBounds))
                    End If
                    If _gallery.ShowItemText Then
                        Dim te As New GalleryItemCustomDrawEventArgs(cache, info, Rectangle.Union(info.CaptionBounds, If(info.DescriptionBounds.IsEmpty, info.CaptionBounds, info.DescriptionBounds)))
                        If _gallery.Owner IsNot Nothing Then _gallery.Owner.OnCustomDrawItemText(te)
                        If Not te.Handled Then
                            info.PaintAppearance.ItemCaption.DrawString(cache, it.Caption, info.CaptionBounds)
                            info.PaintAppearance.ItemDescription.DrawString(cache, it.Description, info.DescriptionBounds)
                        End If
                    End If
                Next
            End Using
        End Sub

        Private Shared Function Fit(ByVal img As Image, ByVal box As Rectangle) As Rectangle
            If img.Width <= box.Width AndAlso img.Height <= box.Height Then
                Return New Rectangle(box.X + (box.Width - img.Width) \ 2, box.Y + (box.Height - img.Height) \ 2, img.Width, img.Height)
            End If
            Dim scale As Double = Math.Min(box.Width / img.Width, box.Height / img.Height)
            Dim w As Integer = CInt(img.Width * scale), h As Integer = CInt(img.Height * scale)
            Return New Rectangle(box.X + (box.Width - w) \ 2, box.Y + (box.Height - h) \ 2, w, h)
        End Function

        Private Function HitTest(ByVal p As Point) As Integer
            For i As Integer = 0 To _cells.Count - 1
                If _cells(i).Bounds.Contains(p) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim i As Integer = HitTest(e.Location)
            If i <> _hot Then
                _hot = i
                _tip.SetToolTip(Me, If(i >= 0, If(_cells(i).Item.Hint, _cells(i).Item.Caption), ""))
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hot = -1
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i As Integer = HitTest(e.Location)
            If i >= 0 Then
                _focusIndex = i
                ClickCell(i)
            End If
        End Sub

        Private Sub ClickCell(ByVal i As Integer)
            _gallery.RaiseItemClick(_cells(i).Item)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Enter, Keys.Space
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If _cells.Count = 0 Then Return
            Dim i As Integer = Math.Max(0, _focusIndex)
            Select Case e.KeyCode
                Case Keys.Left : i -= 1
                Case Keys.Right : i += 1
                Case Keys.Up : i -= _columns
                Case Keys.Down : i += _columns
                Case Keys.Enter, Keys.Space
                    If _focusIndex >= 0 Then ClickCell(_focusIndex)
                    Return
                Case Else
                    Return
            End Select
            _focusIndex = Math.Max(0, Math.Min(_cells.Count - 1, i))
            Dim sp As ScrollableControl = TryCast(Parent, ScrollableControl)
            If sp IsNot Nothing Then
                Dim r As Rectangle = _cells(_focusIndex).Bounds
                Dim top As Integer = -sp.AutoScrollPosition.Y
                If r.Y < top Then
                    sp.AutoScrollPosition = New Point(0, r.Y)
                ElseIf r.Bottom > top + sp.ClientSize.Height Then
                    sp.AutoScrollPosition = New Point(0, r.Bottom - sp.ClientSize.Height)
                End If
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            If _focusIndex < 0 AndAlso _cells.Count > 0 Then _focusIndex = 0
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.ViewInfo

    Public Class GalleryPaintAppearance
        Public Property ItemCaption As New AppearanceObject()
        Public Property ItemDescription As New AppearanceObject() With {.ForeColor = SystemColors.GrayText}
    End Class

    ''' <summary>Where one gallery item is painted.</summary>
    Public Class GalleryItemViewInfo
        Private ReadOnly _item As DevExpress.XtraBars.Ribbon.GalleryItem
        Private ReadOnly _bounds As Rectangle
        Private ReadOnly _appearance As New GalleryPaintAppearance()

        Friend Sub New(ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem, ByVal bounds As Rectangle)
            _item = item
            _bounds = bounds
        End Sub

        Public ReadOnly Property Item As DevExpress.XtraBars.Ribbon.GalleryItem
            Get
                Return _item
            End Get
        End Property
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return _bounds
            End Get
        End Property
        Public Property ImageBounds As Rectangle
        Public Property CaptionBounds As Rectangle
        Public Property DescriptionBounds As Rectangle
        Public ReadOnly Property PaintAppearance As GalleryPaintAppearance
            Get
                Return _appearance
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraBars

    ''' <summary>A gallery shown inside a ribbon group, with a button that drops the whole gallery down.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Implements DevExpress.XtraBars.Ribbon.IGalleryOwner
        Private ReadOnly _gallery As DevExpress.XtraBars.Ribbon.InRibbonGallery
        Private _window As DevExpress.XtraBars.Ribbon.PopupWindow

        ''' <summary>
        ''' This stub raises ItemClick, with gallery click arguments, each time a gallery item is
        ''' clicked. In DevExpress, ItemClick is the bar item's own BarItem event, and a click on a
        ''' gallery item raises GalleryItemClick.
        ''' </summary>
        Public Shadows Event ItemClick As DevExpress.XtraBars.Ribbon.GalleryItemClickEventHandler
        Public Event GalleryItemClick As DevExpress.XtraBars.Ribbon.GalleryItemClickEventHandler

        Public Sub New()
            _gallery = New DevExpress.XtraBars.Ribbon.InRibbonGallery(Me)
        End Sub

        Public ReadOnly Property Gallery As DevExpress.XtraBars.Ribbon.InRibbonGallery
            Get
                Return _gallery
            End Get
        End Property

        Friend Overrides ReadOnly Property HasLargeImage As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Function CreateControl(ByVal large As Boolean) As Control
            Dim cols As Integer = If(_gallery.ColumnCount > 0, _gallery.ColumnCount, 4)
            Dim host As New Panel()
            Dim scroller As New Panel()
            scroller.AutoScroll = True
            Dim view As New DevExpress.XtraBars.Ribbon.GalleryView(_gallery, cols)
            view.MaxCellHeight = 62
            view.Relayout()
            scroller.Controls.Add(view)
            scroller.Location = New Point(0, 0)
            scroller.Size = New Size(view.Width + SystemInformation.VerticalScrollBarWidth + 2, 66)
            Dim drop As New Button()
            drop.Text = "▾"
            drop.FlatStyle = FlatStyle.Flat
            drop.Location = New Point(scroller.Width, 0)
            drop.Size = New Size(16, 66)
            AddHandler drop.Click, Sub() ShowDropDown(drop)
            host.Controls.Add(scroller)
            host.Controls.Add(drop)
            host.Size = New Size(scroller.Width + drop.Width, 66)
            AddHandler host.HandleCreated, Sub() view.ScrollToVisibleItem()
            Register(host)
            Return host
        End Function

        Private Sub ShowDropDown(ByVal anchor As Control)
            Dim cols As Integer = Math.Max(If(_gallery.ColumnCount > 0, _gallery.ColumnCount, 4), 5)
            Dim view As New DevExpress.XtraBars.Ribbon.GalleryView(_gallery, cols)
            Dim scroller As New Panel()
            scroller.AutoScroll = True
            scroller.Controls.Add(view)
            scroller.Size = New Size(view.Width + SystemInformation.VerticalScrollBarWidth + 2, Math.Min(view.Height, 420))
            _window = New DevExpress.XtraBars.Ribbon.PopupWindow(scroller)
            Dim host As Control = anchor.Parent
            _window.ShowAt(anchor, host.PointToScreen(New Point(0, 0)))
            view.Focus()
            view.ScrollToVisibleItem()
        End Sub

        Private Sub OnGalleryItemClick(ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Implements DevExpress.XtraBars.Ribbon.IGalleryOwner.OnGalleryItemClick
            If _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Close()
            RaiseEvent GalleryItemClick(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        ''' <summary>
        ''' The in-ribbon gallery's custom-draw calls are dropped here, so images and text are
        ''' always drawn the default way. DevExpress's RibbonGalleryBarItem raises
        ''' GalleryCustomDrawItemImage and GalleryCustomDrawItemText for them.
        ''' </summary>
        Private Sub OnCustomDrawItemImage(ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Implements DevExpress.XtraBars.Ribbon.IGalleryOwner.OnCustomDrawItemImage
        End Sub

        Private Sub OnCustomDrawItemText(ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Implements DevExpress.XtraBars.Ribbon.IGalleryOwner.OnCustomDrawItemText
        End Sub
    End Class

End Namespace
