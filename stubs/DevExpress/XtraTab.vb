' Stand-in for DevExpress (XtraTab tab control and XtraNavBar declarations), written for this project on Windows Forms.
Imports System.ComponentModel

Namespace DevExpress.XtraTab

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Private ReadOnly _prev, _page As XtraTabPage
        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            _prev = prevPage
            _page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
            Get
                Return _prev
            End Get
        End Property
        Public ReadOnly Property Page As XtraTabPage
            Get
                Return _page
            End Get
        End Property
    End Class

    Public Delegate Sub TabPageChangedEventHandler(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)

    ''' <summary>A page of an XtraTabControl; PageVisible False takes it off the tab strip.</summary>
    Public Class XtraTabPage
        Inherits Panel
        Private _pageVisible As Boolean = True
        Friend Owner As XtraTabControl

        Public Sub New()
            MyBase.Visible = False
        End Sub

        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(ByVal value As Boolean)
                If _pageVisible = value Then Return
                _pageVisible = value
                If Owner IsNot Nothing Then Owner.PagesChanged()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class XtraTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of XtraTabPage)
        Private ReadOnly _owner As XtraTabControl
        Friend Sub New(ByVal owner As XtraTabControl)
            _owner = owner
        End Sub
        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each p As XtraTabPage In pages
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XtraTabPage)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            If item.Parent IsNot _owner Then _owner.Controls.Add(item)
            _owner.PagesChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim p As XtraTabPage = Me(index)
            MyBase.RemoveItem(index)
            _owner.Controls.Remove(p)
            p.Owner = Nothing
            _owner.PagesChanged()
        End Sub
    End Class

    ''' <summary>A tab strip over the selected page; only pages with PageVisible have a tab.</summary>
    Public Class XtraTabControl
        Inherits Control
        Implements ISupportInitialize
        Private Const StripHeight As Integer = 22
        Private ReadOnly _pages As XtraTabPageCollection
        Private _selected As XtraTabPage
        Private ReadOnly _tabRects As New List(Of KeyValuePair(Of XtraTabPage, Rectangle))
        Private _initCount As Integer
        Private ReadOnly _styleHandler As EventHandler = Sub() Invalidate()

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
            MyBase.Dispose(disposing)
        End Sub

        Public Event SelectedPageChanged As TabPageChangedEventHandler

        ''' <summary>Raises SelectedPageChanged, except while the designer code initializes the control.</summary>
        Private Sub RaisePageChanged(ByVal prev As XtraTabPage, ByVal page As XtraTabPage)
            If _initCount = 0 Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, page))
        End Sub

        Public Sub New()
            _pages = New XtraTabPageCollection(Me)
            AddHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, _styleHandler
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        End Sub

        Public ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return _selected
            End Get
            Set(ByVal value As XtraTabPage)
                If value Is _selected Then Return
                If value IsNot Nothing AndAlso Not value.PageVisible Then Return
                Dim prev As XtraTabPage = _selected
                _selected = value
                ShowSelected()
                RaisePageChanged(prev, value)
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return _pages.IndexOf(_selected)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < _pages.Count Then SelectedTabPage = _pages(value)
            End Set
        End Property

        Friend Sub PagesChanged()
            If _selected Is Nothing OrElse Not _selected.PageVisible OrElse Not _pages.Contains(_selected) Then
                Dim prev As XtraTabPage = _selected
                _selected = Nothing
                For Each p As XtraTabPage In _pages
                    If p.PageVisible Then _selected = p : Exit For
                Next
                ShowSelected()
                If prev IsNot _selected Then RaisePageChanged(prev, _selected)
            Else
                ShowSelected()
            End If
        End Sub

        Private Sub ShowSelected()
            For Each p As XtraTabPage In _pages
                If p Is _selected Then
                    p.Bounds = PageBounds()
                    p.Visible = True
                    p.BringToFront()
                Else
                    p.Visible = False
                End If
            Next
            Invalidate()
        End Sub

        Private Function PageBounds() As Rectangle
            Return New Rectangle(1, StripHeight, Math.Max(0, Width - 2), Math.Max(0, Height - StripHeight - 1))
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _selected IsNot Nothing Then _selected.Bounds = PageBounds()
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p As XtraTabPage = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not _pages.Contains(p) Then _pages.Add(p)
        End Sub

        ''' <summary>
        ''' The strip is painted here as plain filled rectangles, 22 pixels high, in colours taken
        ''' from the active skin. DevExpress's XtraTabControl instead draws its tab headers with the
        ''' skin's own painters.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim skin As DevExpress.Skins.SkinContainer = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkin
            Dim g As Graphics = e.Graphics
            Using br As New SolidBrush(skin.PanelLight)
                g.FillRectangle(br, 0, 0, Width, StripHeight)
            End Using
            _tabRects.Clear()
            Dim x As Integer = 2
            Using pen As New Pen(skin.BorderColor)
                For Each p As XtraTabPage In _pages
                    If Not p.PageVisible Then Continue For
                    Dim w As Integer = TextRenderer.MeasureText(p.Text, Font).Width + 14
                    Dim r As New Rectangle(x, 2, w, StripHeight - 2)
                    _tabRects.Add(New KeyValuePair(Of XtraTabPage, Rectangle)(p, r))
                    Using br As New SolidBrush(If(p Is _selected, SystemColors.Window, skin.PanelDark))
                        g.FillRectangle(br, r)
                    End Using
                    g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                    TextRenderer.DrawText(g, p.Text, Font, r, If(p Is _selected, SystemColors.ControlText, skin.TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    If p Is _selected AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(r, -2, -2))
                    x += w + 1
                Next
                g.DrawRectangle(pen, 0, StripHeight - 1, Width - 1, Height - StripHeight)
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each kv As KeyValuePair(Of XtraTabPage, Rectangle) In _tabRects
                If kv.Value.Contains(e.Location) Then
                    Focus()
                    SelectedTabPage = kv.Key
                    Return
                End If
            Next
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Left OrElse keyData = Keys.Right Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Left AndAlso e.KeyCode <> Keys.Right Then Return
            Dim visible As New List(Of XtraTabPage)
            For Each p As XtraTabPage In _pages
                If p.PageVisible Then visible.Add(p)
            Next
            Dim i As Integer = visible.IndexOf(_selected) + If(e.KeyCode = Keys.Left, -1, 1)
            If i >= 0 AndAlso i < visible.Count Then SelectedTabPage = visible(i)
        End Sub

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
            PagesChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraNavBar

    ' Declared for the form's fields; nothing in the program shows them.
    Public Class NavBarControl
        Inherits Control
        Implements ISupportInitialize
        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub. In DevExpress, NavBarControl holds back
        ''' its layout between the two calls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits Component
        Public Property Caption As String
        Public Property Name As String
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

End Namespace
