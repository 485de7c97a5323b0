' Stand-in for Elegant.Ui's Gallery (the page thumbnails), GalleryItem and
' GallerySelectedItemChangedEventArgs.
Imports System.Collections.ObjectModel

Namespace Elegant.Ui

    ''' <summary>
    ''' GalleryItem sits in a module so that "GalleryItem" in a file importing both Elegant.Ui and
    ''' DevExpress.XtraBars.Ribbon still means DevExpress's, while Elegant.Ui.GalleryItem means this one.
    ''' </summary>
    Public Module GalleryTypes

        Public Class GalleryItem
            Private img As Image
            Friend Owner As Gallery

            Public Property Image As Image
                Get
                    Return img
                End Get
                Set(ByVal value As Image)
                    img = value
                    If Owner IsNot Nothing Then Owner.Invalidate()
                End Set
            End Property
        End Class

    End Module

    Public Class GallerySelectedItemChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property OldItem As GalleryItem
        Public ReadOnly Property NewItem As GalleryItem

        Public Sub New(ByVal oldItem As GalleryItem, ByVal newItem As GalleryItem)
            Me.OldItem = oldItem
            Me.NewItem = newItem
        End Sub
    End Class

    Public Class GalleryItemCollection
        Inherits Collection(Of GalleryItem)

        Private ReadOnly owner As Gallery

        Friend Sub New(ByVal owner As Gallery)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GalleryItem)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.ItemsChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As GalleryItem)
            item.Owner = owner
            MyBase.SetItem(index, item)
            owner.ItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            owner.ItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.ItemsChanged()
        End Sub
    End Class

    ''' <summary>Shows its items' images in rows; a click on a thumbnail selects it.</summary>
    Public Class Gallery
        Inherits ScrollableControl

        Private Const Spacing As Integer = 6
        Private selItem As GalleryItem
        Private iItemWidth As Integer = 100
        Private iItemHeight As Integer = 140

        Public ReadOnly Property Items As GalleryItemCollection

        Public Event SelectedItemChanged As EventHandler(Of GallerySelectedItemChangedEventArgs)

        Public Sub New()
            Items = New GalleryItemCollection(Me)
            AutoScroll = True
            DoubleBuffered = True
            BackColor = SystemColors.Window
        End Sub

        Public Property ItemWidth As Integer
            Get
                Return iItemWidth
            End Get
            Set(ByVal value As Integer)
                iItemWidth = Math.Max(1, value)
                ItemsChanged()
            End Set
        End Property

        Public Property ItemHeight As Integer
            Get
                Return iItemHeight
            End Get
            Set(ByVal value As Integer)
                iItemHeight = Math.Max(1, value)
                ItemsChanged()
            End Set
        End Property

        ''' <summary>Setting a different item (in code or by a click) raises SelectedItemChanged.</summary>
        Public Property SelectedItem As GalleryItem
            Get
                Return selItem
            End Get
            Set(ByVal value As GalleryItem)
                If value IsNot Nothing AndAlso Not Items.Contains(value) Then value = Nothing
                If value Is selItem Then Return
                Dim old As GalleryItem = selItem
                selItem = value
                If value IsNot Nothing Then EnsureVisible(Items.IndexOf(value))
                Invalidate()
                RaiseEvent SelectedItemChanged(Me, New GallerySelectedItemChangedEventArgs(old, value))
            End Set
        End Property

        Friend Sub ItemsChanged()
            ' A removed selection is dropped without SelectedItemChanged: the page delete reads its
            ' selected index after clearing the items.
            If selItem IsNot Nothing AndAlso Not Items.Contains(selItem) Then selItem = Nothing
            AutoScrollMinSize = New Size(0, Rows() * (iItemHeight + Spacing) + Spacing)
            Invalidate()
        End Sub

        Private Function Columns() As Integer
            Return Math.Max(1, (ClientSize.Width - Spacing) \ (iItemWidth + Spacing))
        End Function

        Private Function Rows() As Integer
            Return (Items.Count + Columns() - 1) \ Columns()
        End Function

        Private Function ItemBounds(ByVal index As Integer) As Rectangle
            Return New Rectangle(Spacing + (index Mod Columns()) * (iItemWidth + Spacing) + AutoScrollPosition.X,
                                 Spacing + (index \ Columns()) * (iItemHeight + Spacing) + AutoScrollPosition.Y, iItemWidth, iItemHeight)
        End Function

        Private Sub EnsureVisible(ByVal index As Integer)
            Dim r As Rectangle = ItemBounds(index)
            If r.Top < 0 OrElse r.Bottom > ClientSize.Height Then
                AutoScrollPosition = New Point(0, r.Top - AutoScrollPosition.Y - Spacing)
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ItemsChanged()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            For i As Integer = 0 To Items.Count - 1
                If ItemBounds(i).Contains(e.Location) Then SelectedItem = Items(i) : Exit For
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = 0 To Items.Count - 1
                Dim r As Rectangle = ItemBounds(i)
                If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                If Items(i) Is selItem Then
                    Using b As New SolidBrush(SystemColors.Highlight)
                        e.Graphics.FillRectangle(b, Rectangle.Inflate(r, 3, 3))
                    End Using
                End If
                Dim pic As Image = Items(i).Image
                If pic IsNot Nothing Then
                    ' Kept in proportion and centred in the item's box.
                    Dim scale As Single = Math.Min(r.Width / CSng(pic.Width), r.Height / CSng(pic.Height))
                    Dim w As Integer = CInt(pic.Width * scale), h As Integer = CInt(pic.Height * scale)
                    e.Graphics.DrawImage(pic, r.X + (r.Width - w) \ 2, r.Y + (r.Height - h) \ 2, w, h)
                End If
            Next
        End Sub
    End Class

End Namespace
