' Stand-in for DevExpress (XtraBars.Ribbon: ribbon form, ribbon control, pages, groups, status bar, application menu), written for this project on Windows Forms.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports DevExpress.XtraBars

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>
    ''' Draws a ribbon, a status bar and an application menu with plain Windows Forms controls. Page
    ''' and group changes (caption, visibility, caption button, adding or removing) all go through
    ''' BarItem.NotifyLayout, and the ribbon and status bar listen on the shared
    ''' BarItem.LayoutChanged event. Each of them then queues one rebuild with BeginInvoke, and
    ''' nothing is queued while the handle is missing or, for the ribbon, between BeginInit and
    ''' EndInit. The ribbon first flattens the selected page into a list of its visible groups,
    ''' captions, links and visibility flags, and only disposes and re-creates the live controls
    ''' when that list differs from the last one built. The application menu opens in a borderless
    ''' PopupWindow, which closes on Esc, on losing activation, or on a mouse click outside it,
    ''' caught by an application message filter.
    ''' </summary>
    <Flags()> Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    ''' <summary>A form that holds a ribbon (and a ribbon status bar).</summary>
    Public Class RibbonForm
        Inherits Form
        Private _ribbon As RibbonControl
        Private _statusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                If _ribbon Is Nothing Then
                    For Each c As Control In Controls
                        If TypeOf c Is RibbonControl Then Return DirectCast(c, RibbonControl)
                    Next
                End If
                Return _ribbon
            End Get
            Set(ByVal value As RibbonControl)
                _ribbon = value
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                If _statusBar Is Nothing Then
                    For Each c As Control In Controls
                        If TypeOf c Is RibbonStatusBar Then Return DirectCast(c, RibbonStatusBar)
                    Next
                End If
                Return _statusBar
            End Get
            Set(ByVal value As RibbonStatusBar)
                _statusBar = value
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupEventArgs
        Inherits EventArgs
        Private ReadOnly _group As RibbonPageGroup
        Public Sub New(ByVal group As RibbonPageGroup)
            _group = group
        End Sub
        Public ReadOnly Property PageGroup As RibbonPageGroup
            Get
                Return _group
            End Get
        End Property
    End Class

    Public Delegate Sub RibbonPageGroupEventHandler(ByVal sender As Object, ByVal e As RibbonPageGroupEventArgs)

    ''' <summary>What a ribbon page and a page group share: a name, a tag, a caption and
    ''' visibility, whose changes lay the ribbon out again.</summary>
    Public MustInherit Class RibbonElement
        Inherits Component
        Private _text As String = ""
        Private _visible As Boolean = True

        Protected Sub New()
        End Sub
        Protected Sub New(ByVal text As String)
            _text = text
        End Sub

        Public Property Name As String
        Public Property Tag As Object

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                BarItem.NotifyLayout()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                If _visible = value Then Return
                _visible = value
                BarItem.NotifyLayout()
            End Set
        End Property
    End Class

    ''' <summary>A captioned group of item links on a ribbon page.</summary>
    Public Class RibbonPageGroup
        Inherits RibbonElement
        Private _showCaptionButton As Boolean = True
        Private ReadOnly _links As New BarItemLinkCollection()

        Public Event CaptionButtonClick As RibbonPageGroupEventHandler

        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub

        Public Property ShowCaptionButton As Boolean
            Get
                Return _showCaptionButton
            End Get
            Set(ByVal value As Boolean)
                _showCaptionButton = value
                BarItem.NotifyLayout()
            End Set
        End Property

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property

        Friend Sub RaiseCaptionButtonClick()
            RaiseEvent CaptionButtonClick(Me, New RibbonPageGroupEventArgs(Me))
        End Sub
    End Class

    ''' <summary>Pages or page groups: adding or removing one lays the ribbon out again.</summary>
    Public Class RibbonElementCollection(Of T As RibbonElement)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Public Sub AddRange(ByVal elements As T())
            For Each e As T In elements
                Add(e)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            BarItem.NotifyLayout()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            BarItem.NotifyLayout()
        End Sub
    End Class

    Public Class RibbonPageGroupCollection
        Inherits RibbonElementCollection(Of RibbonPageGroup)
    End Class

    ''' <summary>One tab of the ribbon.</summary>
    Public Class RibbonPage
        Inherits RibbonElement
        Private ReadOnly _groups As New RibbonPageGroupCollection()

        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub

        Public ReadOnly Property Groups As RibbonPageGroupCollection
            Get
                Return _groups
            End Get
        End Property
    End Class

    Public Class RibbonPageCollection
        Inherits RibbonElementCollection(Of RibbonPage)
    End Class

    Public Class RibbonBarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Private ReadOnly _ribbon As RibbonControl
        Friend Sub New(ByVal ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub
        Public Sub AddRange(ByVal items As BarItem())
            For Each i As BarItem In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            MyBase.InsertItem(index, item)
            item.Ribbon = _ribbon
        End Sub
    End Class

    ''' <summary>
    ''' The ribbon: a tab strip of the visible pages (with the application button at its left) over
    ''' the groups of the selected page, each group a captioned box of live item controls.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private Const TabHeight As Integer = 24
        Private Const BodyHeight As Integer = 94
        Private Const AppButtonWidth As Integer = 54
        Private ReadOnly _pages As New RibbonPageCollection()
        Private ReadOnly _items As RibbonBarItems
        Private ReadOnly _body As New Panel()
        Private _selected As RibbonPage
        Private _builtLayout As List(Of Object)
        Private _rebuildPending As Boolean
        Private _initCount As Integer
        Private ReadOnly _tabRects As New List(Of KeyValuePair(Of RibbonPage, Rectangle))
        Private ReadOnly _layoutHandler As EventHandler = AddressOf OnLayoutChanged
        Private ReadOnly _styleHandler As EventHandler = AddressOf OnSkinChanged

        Public Event SelectedPageChanged As EventHandler

        Public Sub New()
            _items = New RibbonBarItems(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Dock = DockStyle.Top
            Height = TabHeight + BodyHeight
            _body.Location = New Point(0, TabHeight)
            _body.Size = New Size(Width, BodyHeight)
            _body.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            _body.AutoScroll = True
            Controls.Add(_body)
            AddHandler BarItem.LayoutChanged, _layoutHandler
            AddHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
            ApplySkin()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler BarItem.LayoutChanged, _layoutHandler
            RemoveHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
            MyBase.Dispose(disposing)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
            Get
                Return _pages
            End Get
        End Property

        Public ReadOnly Property Items As RibbonBarItems
            Get
                Return _items
            End Get
        End Property

        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property ApplicationButtonDropDownControl As Object
        Public Property ApplicationButtonText As String = "File"

        Public Property SelectedPage As RibbonPage
            Get
                If _selected Is Nothing OrElse Not _selected.Visible OrElse Not _pages.Contains(_selected) Then Return FirstVisiblePage()
                Return _selected
            End Get
            Set(ByVal value As RibbonPage)
                If value Is _selected Then Return
                _selected = value
                Invalidate()
                RebuildNow()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Function FirstVisiblePage() As RibbonPage
            For Each p As RibbonPage In _pages
                If p.Visible Then Return p
            Next
            Return Nothing
        End Function

        ''' <summary>Builds the controls of the selected page now.</summary>
        Public Sub ForceInitialize()
            RebuildNow()
        End Sub

        Private Sub OnLayoutChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _initCount > 0 OrElse IsDisposed Then Return
            Invalidate()
            If _rebuildPending Then Return
            If IsHandleCreated Then
                _rebuildPending = True
                BeginInvoke(New MethodInvoker(AddressOf RebuildNow))
            Else
                _builtLayout = Nothing
            End If
        End Sub

        Private Sub OnSkinChanged(ByVal sender As Object, ByVal e As EventArgs)
            ApplySkin()
            _builtLayout = Nothing
            OnLayoutChanged(Me, EventArgs.Empty)
            Invalidate(True)
        End Sub

        Private Sub ApplySkin()
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            _body.BackColor = skin.PanelLight
            ForeColor = skin.TextColor
            _body.ForeColor = skin.TextColor
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RebuildNow()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            _body.Size = New Size(Width, Height - TabHeight)
        End Sub

        ''' <summary>Disposes the shown groups and builds the selected page's groups again.</summary>
        Private Sub RebuildNow()
            _rebuildPending = False
            If IsDisposed Then Return
            Dim page As RibbonPage = SelectedPage
            ' Nothing is rebuilt when what the page shows is unchanged (the live controls keep focus).
            Dim layout As List(Of Object) = LayoutOf(page)
            If _builtLayout IsNot Nothing AndAlso _builtLayout.SequenceEqual(layout) Then Return
            _builtLayout = layout
            _body.SuspendLayout()
            Dim old As New List(Of Control)
            For Each c As Control In _body.Controls
                old.Add(c)
            Next
            _body.Controls.Clear()
            For Each c As Control In old
                c.Dispose()
            Next
            If page IsNot Nothing Then
                Dim x As Integer = 2
                For Each g As RibbonPageGroup In page.Groups
                    If Not g.Visible Then Continue For
                    Dim box As New GroupBox(g, Me)
                    box.Location = New Point(x, 2)
                    _body.Controls.Add(box)
                    x += box.Width + 3
                Next
            End If
            _body.ResumeLayout()
            Invalidate()
        End Sub

        ''' <summary>What the page shows: its visible groups and their visible links.</summary>
        Private Shared Function LayoutOf(ByVal page As RibbonPage) As List(Of Object)
            Dim l As New List(Of Object)
            l.Add(page)
            If page Is Nothing Then Return l
            For Each g As RibbonPageGroup In page.Groups
                If Not g.Visible Then Continue For
                l.Add(g) : l.Add(g.Text) : l.Add(g.ShowCaptionButton)
                AddLinks(l, g.ItemLinks)
            Next
            Return l
        End Function

        Private Shared Sub AddLinks(ByVal l As List(Of Object), ByVal links As BarItemLinkCollection)
            For Each link As BarItemLink In links
                l.Add(link) : l.Add(link.Item.IsVisible)
                Dim edit As BarEditItem = TryCast(link.Item, BarEditItem)
                If edit IsNot Nothing Then l.Add(edit.Edit) : l.Add(edit.Width)
                If TypeOf link.Item Is BarLinkContainerItem Then AddLinks(l, DirectCast(link.Item, BarLinkContainerItem).ItemLinks)
                If TypeOf link.Item Is BarButtonGroup Then AddLinks(l, DirectCast(link.Item, BarButtonGroup).ItemLinks)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            Dim g As Graphics = e.Graphics
            Using br As New LinearGradientBrush(New Rectangle(0, 0, Math.Max(1, Width), TabHeight), skin.PanelLight, skin.PanelDark, LinearGradientMode.Vertical)
                g.FillRectangle(br, 0, 0, Width, TabHeight)
            End Using
            _tabRects.Clear()
            Dim x As Integer = 4
            If ApplicationButtonDropDownControl IsNot Nothing Then
                Dim r As New Rectangle(2, 2, AppButtonWidth, TabHeight - 3)
                Using br As New LinearGradientBrush(r, skin.ButtonLight, skin.BorderColor, LinearGradientMode.Vertical)
                    g.FillRectangle(br, r)
                End Using
                TextRenderer.DrawText(g, ApplicationButtonText, Font, r, skin.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                x = AppButtonWidth + 8
            End If
            Dim sel As RibbonPage = SelectedPage
            For Each p As RibbonPage In _pages
                If Not p.Visible Then Continue For
                Dim w As Integer = TextRenderer.MeasureText(p.Text, Font).Width + 16
                Dim r As New Rectangle(x, 3, w, TabHeight - 3)
                _tabRects.Add(New KeyValuePair(Of RibbonPage, Rectangle)(p, r))
                If p Is sel Then
                    Using br As New SolidBrush(skin.PanelLight)
                        g.FillRectangle(br, r)
                    End Using
                    Using pen As New Pen(skin.BorderColor)
                        g.DrawLines(pen, {New Point(r.Left, r.Bottom), New Point(r.Left, r.Top), New Point(r.Right, r.Top), New Point(r.Right, r.Bottom)})
                    End Using
                End If
                TextRenderer.DrawText(g, p.Text, Font, r, skin.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                If p Is sel AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(r, -2, -2))
                x += w + 2
            Next
            Using pen As New Pen(skin.BorderColor)
                g.DrawLine(pen, 0, TabHeight - 1, Width, TabHeight - 1)
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            If ApplicationButtonDropDownControl IsNot Nothing AndAlso e.X < AppButtonWidth + 4 AndAlso e.Y < TabHeight Then
                ShowApplicationMenu()
                Return
            End If
            For Each kv As KeyValuePair(Of RibbonPage, Rectangle) In _tabRects
                If kv.Value.Contains(e.Location) Then
                    Focus()
                    SelectedPage = kv.Key
                    Return
                End If
            Next
        End Sub

        Private Sub ShowApplicationMenu()
            Dim menu As ApplicationMenu = TryCast(ApplicationButtonDropDownControl, ApplicationMenu)
            If menu IsNot Nothing Then
                menu.ShowAt(Me, PointToScreen(New Point(0, TabHeight)))
            Else
                Dim pm As PopupMenu = TryCast(ApplicationButtonDropDownControl, PopupMenu)
                If pm IsNot Nothing Then pm.ShowPopup(PointToScreen(New Point(0, TabHeight)))
            End If
        End Sub

        ' Keyboard: with the tab strip focused, Left/Right change the page, Enter or Down moves into
        ' the page's controls, and Alt+F opens the application menu.
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Left OrElse keyData = Keys.Right OrElse keyData = Keys.Down Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim visible As New List(Of RibbonPage)
            For Each p As RibbonPage In _pages
                If p.Visible Then visible.Add(p)
            Next
            Dim i As Integer = visible.IndexOf(SelectedPage)
            Select Case e.KeyCode
                Case Keys.Left
                    If i > 0 Then SelectedPage = visible(i - 1)
                Case Keys.Right
                    If i >= 0 AndAlso i < visible.Count - 1 Then SelectedPage = visible(i + 1)
                Case Keys.Down, Keys.Enter
                    _body.SelectNextControl(_body, True, True, True, True)
            End Select
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If keyData = (Keys.Alt Or Keys.F) AndAlso ApplicationButtonDropDownControl IsNot Nothing Then
                ShowApplicationMenu()
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initCount = Math.Max(0, _initCount - 1)
            If _initCount = 0 Then OnLayoutChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Lays out a group's links left to right: a large item takes a column, small ones stack
        ''' three to a column; the group's caption (and caption button) is along the bottom.
        ''' </summary>
        Private Class GroupBox
            Inherits Panel
            Private Const ContentHeight As Integer = 69
            Private ReadOnly _group As RibbonPageGroup
            Private ReadOnly _column As New List(Of Control)
            Private _x As Integer = 3

            Friend Sub New(ByVal group As RibbonPageGroup, ByVal ribbon As RibbonControl)
                _group = group
                Height = ContentHeight + 19
                For Each l As BarItemLink In group.ItemLinks
                    AddLink(l, ribbon)
                Next
                Flush()
                Dim capW As Integer = TextRenderer.MeasureText(group.Text, Font).Width + 10
                If group.ShowCaptionButton Then
                    Dim b As New Button()
                    b.FlatStyle = FlatStyle.Flat
                    b.FlatAppearance.BorderSize = 0
                    b.Size = New Size(15, 15)
                    b.Text = ""
                    b.Tag = group
                    AddHandler b.Paint, AddressOf PaintCaptionButton
                    AddHandler b.Click, Sub() _group.RaiseCaptionButtonClick()
                    capW += 18
                    Width = Math.Max(_x + 2, capW)
                    b.Location = New Point(Width - 17, Height - 17)
                    Controls.Add(b)
                Else
                    Width = Math.Max(_x + 2, capW)
                End If
            End Sub

            Private Sub AddLink(ByVal l As BarItemLink, ByVal ribbon As RibbonControl)
                Dim item As BarItem = l.Item
                If item Is Nothing OrElse Not item.IsVisible Then Return
                If l.BeginGroup Then Flush() : _x += 4
                Dim container As BarLinkContainerItem = TryCast(item, BarLinkContainerItem)
                If container IsNot Nothing Then
                    For Each inner As BarItemLink In container.ItemLinks
                        AddLink(inner, ribbon)
                    Next
                    Return
                End If
                item.Ribbon = ribbon
                If item.HasLargeImage Then
                    Flush()
                    Dim c As Control = item.CreateControl(True)
                    FitSize(c)
                    c.Location = New Point(_x, 2)
                    c.Height = Math.Max(c.Height, ContentHeight - 3)
                    Controls.Add(c)
                    _x += c.Width + 2
                Else
                    Dim c As Control = item.CreateControl(False)
                    FitSize(c)
                    _column.Add(c)
                    If _column.Count = 3 Then Flush()
                End If
            End Sub

            Private Shared Sub FitSize(ByVal c As Control)
                If c.AutoSize Then c.Size = c.GetPreferredSize(Size.Empty)
            End Sub

            Private Sub Flush()
                If _column.Count = 0 Then Return
                Dim w As Integer = 0
                Dim y As Integer = 2
                For Each c As Control In _column
                    c.Location = New Point(_x, y)
                    Controls.Add(c)
                    y += Math.Max(22, c.Height) + 1
                    w = Math.Max(w, c.Width)
                Next
                _column.Clear()
                _x += w + 3
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                MyBase.OnPaint(e)
                Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
                Dim cap As New Rectangle(0, Height - 18, Width, 18)
                Using br As New SolidBrush(skin.PanelDark)
                    e.Graphics.FillRectangle(br, cap)
                End Using
                TextRenderer.DrawText(e.Graphics, _group.Text, Font, New Rectangle(0, cap.Y, Width - If(_group.ShowCaptionButton, 16, 0), cap.Height), skin.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Using pen As New Pen(skin.BorderColor)
                    e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                End Using
            End Sub

            Private Shared Sub PaintCaptionButton(ByVal sender As Object, ByVal e As PaintEventArgs)
                Dim b As Control = DirectCast(sender, Control)
                Using pen As New Pen(b.ForeColor)
                    e.Graphics.DrawRectangle(pen, 3, 3, 8, 8)
                    e.Graphics.DrawLine(pen, 6, 6, 11, 11)
                    e.Graphics.DrawLine(pen, 11, 8, 11, 11)
                    e.Graphics.DrawLine(pen, 8, 11, 11, 11)
                End Using
                If b.Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(0, 0, b.Width, b.Height))
            End Sub
        End Class
    End Class

    ''' <summary>A bar along the bottom of the form showing its item links left to right.</summary>
    Public Class RibbonStatusBar
        Inherits Control
        Private ReadOnly _links As New BarItemLinkCollection()
        Private _rebuildPending As Boolean
        Private ReadOnly _layoutHandler As EventHandler = AddressOf OnLayoutChanged
        Private ReadOnly _styleHandler As EventHandler = Sub() Invalidate(True)

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = 26
            AddHandler BarItem.LayoutChanged, _layoutHandler
            AddHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler BarItem.LayoutChanged, _layoutHandler
            RemoveHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
            MyBase.Dispose(disposing)
        End Sub

        Public Property Ribbon As RibbonControl

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property

        Private Sub OnLayoutChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _rebuildPending OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            _rebuildPending = True
            BeginInvoke(New MethodInvoker(AddressOf Rebuild))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub

        Private Sub Rebuild()
            _rebuildPending = False
            If IsDisposed Then Return
            Dim old As New List(Of Control)
            For Each c As Control In Controls
                old.Add(c)
            Next
            Controls.Clear()
            For Each c As Control In old
                c.Dispose()
            Next
            Dim x As Integer = 4
            For Each l As BarItemLink In _links
                If Not l.Item.IsVisible Then Continue For
                l.Item.Ribbon = Ribbon
                Dim c As Control = l.Item.CreateControl(False)
                If c.AutoSize Then c.Size = c.GetPreferredSize(Size.Empty)
                c.Location = New Point(x, Math.Max(0, (Height - c.Height) \ 2))
                Controls.Add(c)
                x += c.Width + 8
            Next
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            Using br As New LinearGradientBrush(New Rectangle(0, 0, Math.Max(1, Width), Math.Max(1, Height)), skin.PanelLight, skin.PanelDark, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(br, ClientRectangle)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The menu of the application button: its item links down the left, and its
    ''' RightPaneControlContainer on the right.
    ''' </summary>
    Public Class ApplicationMenu
        Inherits PopupMenu
        Private _window As PopupWindow

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property RightPaneControlContainer As PopupControlContainer
        Public Property ShowRightPane As Boolean
        Public Property RightPaneWidth As Integer = 240

        Friend Overrides Sub ShowPopupUnder(ByVal anchor As Control)
            ShowAt(anchor, anchor.PointToScreen(New Point(0, anchor.Height)))
        End Sub

        Friend Sub ShowAt(ByVal owner As Control, ByVal screenPoint As Point)
            HidePopup()
            Dim content As New Panel()
            Dim left As New FlowLayoutPanel()
            left.FlowDirection = FlowDirection.TopDown
            left.WrapContents = False
            left.Dock = DockStyle.Left
            left.Width = 170
            left.Padding = New Padding(3)
            Dim h As Integer = 6
            For Each l As BarItemLink In ItemLinks
                If Not l.Item.IsVisible Then Continue For
                l.Item.Ribbon = Ribbon
                Dim c As Control = l.Item.CreateControl(l.Item.HasLargeImage)
                If c.AutoSize Then c.Size = c.GetPreferredSize(Size.Empty)
                If TypeOf c Is ItemButton Then
                    DirectCast(c, ItemButton).TextAlign = ContentAlignment.MiddleLeft
                    DirectCast(c, ItemButton).TextImageRelation = TextImageRelation.ImageBeforeText
                    DirectCast(c, ItemButton).ImageAlign = ContentAlignment.MiddleLeft
                    c.Size = New Size(160, Math.Max(28, If(c.Height > 40, 40, c.Height)))
                    ' The menu closes after the item's click has run (a drop-down item keeps its menu).
                    Dim b As BarButtonItem = TryCast(l.Item, BarButtonItem)
                    If b Is Nothing OrElse Not b.HasDropDown Then AddHandler c.Click, Sub()
                                                                                              If _window IsNot Nothing Then _window.Hide()
                                                                                              owner.BeginInvoke(New MethodInvoker(AddressOf HidePopup))
                                                                                          End Sub
                End If
                left.Controls.Add(c)
                h += c.Height + 2
            Next
            content.Controls.Add(left)
            Dim width As Integer = left.Width
            Dim pane As PopupControlContainer = RightPaneControlContainer
            If pane IsNot Nothing AndAlso ShowRightPane Then
                If pane.Parent IsNot Nothing Then pane.Parent.Controls.Remove(pane)
                ' Read before docking: docked in the new content panel the pane takes that panel's size.
                h = Math.Max(h, pane.Height)
                pane.Dock = DockStyle.Fill
                pane.Visible = True
                content.Controls.Add(pane)
                pane.BringToFront()
                width += RightPaneWidth
            End If
            content.Size = New Size(width, Math.Max(h, 120))
            _window = New PopupWindow(content)
            AddHandler _window.FormClosed, Sub(s, e)
                                               ' The right pane outlives the window; it is taken back out before the window's controls go.
                                               If pane IsNot Nothing AndAlso pane.Parent Is content Then content.Controls.Remove(pane)
                                           End Sub
            _window.ShowAt(owner, screenPoint)
        End Sub

        Public Sub HidePopup()
            If _window IsNot Nothing Then
                Dim w As PopupWindow = _window
                _window = Nothing
                If Not w.IsDisposed Then w.Close()
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A borderless window that shows a drop-down. It closes on Esc, when the program's other
    ''' windows are clicked (seen through a message filter, so it works without a window manager)
    ''' and when it loses activation.
    ''' </summary>
    Friend Class PopupWindow
        Inherits Form
        Implements IMessageFilter
        Private ReadOnly _size As Size

        Friend Sub New(ByVal content As Control)
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            KeyPreview = True
            MinimumSize = New Size(1, 1)
            Dim frame As New Panel()
            frame.BorderStyle = BorderStyle.FixedSingle
            frame.Dock = DockStyle.Fill
            _size = New Size(content.Width + 2, content.Height + 2)
            content.Dock = DockStyle.Fill
            frame.Controls.Add(content)
            Controls.Add(frame)
        End Sub

        Friend Sub ShowAt(ByVal owner As Control, ByVal screenPoint As Point)
            Dim wa As Rectangle = Screen.FromPoint(screenPoint).WorkingArea
            Dim x As Integer = Math.Max(wa.Left, Math.Min(screenPoint.X, wa.Right - _size.Width))
            Dim y As Integer = screenPoint.Y
            If y + _size.Height > wa.Bottom Then y = Math.Max(wa.Top, wa.Bottom - _size.Height)
            Bounds = New Rectangle(x, y, _size.Width, _size.Height)
            Dim f As Form = If(owner IsNot Nothing, owner.FindForm(), Nothing)
            If f IsNot Nothing Then Show(f) Else Show()
            Bounds = New Rectangle(x, y, _size.Width, _size.Height)
            Application.AddMessageFilter(Me)
            Activate()
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            Application.RemoveMessageFilter(Me)
            MyBase.OnFormClosed(e)
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN and their non-client forms.
            Select Case m.Msg
                Case &H201, &H204, &H207, &HA1, &HA4, &HA7
                    Dim c As Control = Control.FromChildHandle(m.HWnd)
                    While c IsNot Nothing AndAlso c IsNot Me
                        c = c.Parent
                    End While
                    If c Is Nothing AndAlso Visible Then BeginInvoke(New MethodInvoker(AddressOf SafeClose))
            End Select
            Return False
        End Function

        Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
            MyBase.OnDeactivate(e)
            If Visible AndAlso Not IsDisposed Then BeginInvoke(New MethodInvoker(AddressOf SafeClose))
        End Sub

        Private Sub SafeClose()
            If Not IsDisposed Then Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Escape Then Close()
        End Sub
    End Class

End Namespace
