' Stand-in for DevExpress (Utils, Utils.Drawing, LookAndFeel, Skins), written for this project on Windows Forms.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils

    ''' <summary>A list of images shared by bar items (ImageIndex / LargeImageIndex).</summary>
    Public Class ImageCollection
        Inherits Component
        Private ReadOnly _images As New System.Collections.ObjectModel.Collection(Of Image)
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ImageSize As Size = New Size(16, 16)
        Public ReadOnly Property Images As System.Collections.ObjectModel.Collection(Of Image)
            Get
                Return _images
            End Get
        End Property
    End Class

    ''' <summary>Font and colours used to paint a piece of text.</summary>
    Public Class AppearanceObject
        Implements ICloneable
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property BackColor As Color = Color.Empty
        Public ReadOnly Property Options As New AppearanceOptions()

        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

        Public Function GetForeBrush(ByVal cache As DevExpress.Utils.Drawing.GraphicsCache) As Brush
            Return cache.GetSolidBrush(ForeColor)
        End Function

        ''' <summary>
        ''' In this stub the text is always drawn on one line, trimmed with an ellipsis and placed
        ''' at the top left of the bounds, and BackColor is never painted. In DevExpress, the
        ''' appearance's text options control wrapping, trimming and alignment.
        ''' </summary>
        Public Sub DrawString(ByVal cache As DevExpress.Utils.Drawing.GraphicsCache, ByVal text As String, ByVal bounds As Rectangle)
            If String.IsNullOrEmpty(text) Then Return
            Using sf As New StringFormat()
                sf.Trimming = StringTrimming.EllipsisCharacter
                sf.FormatFlags = StringFormatFlags.NoWrap
                cache.Graphics.DrawString(text, Font, GetForeBrush(cache), bounds, sf)
            End Using
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
    End Class

End Namespace

Namespace DevExpress.Utils.Drawing

    ''' <summary>Wraps a Graphics and keeps the brushes made for it until disposed.</summary>
    Public Class GraphicsCache
        Implements IDisposable
        Private ReadOnly _g As Graphics
        Private ReadOnly _brushes As New Dictionary(Of Integer, SolidBrush)

        Public Sub New(ByVal g As Graphics)
            _g = g
        End Sub

        Public ReadOnly Property Graphics As Graphics
            Get
                Return _g
            End Get
        End Property

        Public Function GetSolidBrush(ByVal c As Color) As Brush
            Dim b As SolidBrush = Nothing
            If Not _brushes.TryGetValue(c.ToArgb(), b) Then
                b = New SolidBrush(c)
                _brushes(c.ToArgb()) = b
            End If
            Return b
        End Function

        Public Sub FillRectangle(ByVal brush As Brush, ByVal r As Rectangle)
            _g.FillRectangle(brush, r)
        End Sub

        Public Sub FillRectangle(ByVal color As Color, ByVal r As Rectangle)
            _g.FillRectangle(GetSolidBrush(color), r)
        End Sub

        Public Sub DrawRectangle(ByVal pen As Pen, ByVal r As Rectangle)
            ' The outline stays inside the bounds, as DevExpress draws it.
            _g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each b As SolidBrush In _brushes.Values
                b.Dispose()
            Next
            _brushes.Clear()
        End Sub
    End Class

    Public Class ObjectInfoArgs
        Public Property Cache As GraphicsCache
        Public Property Bounds As Rectangle
    End Class

    Public Class StyleObjectInfoArgs
        Inherits ObjectInfoArgs
        Public Sub New(ByVal cache As GraphicsCache)
            Me.Cache = cache
        End Sub
    End Class

    ''' <summary>Draws one kind of element in the colours of a skin.</summary>
    Public Class ObjectPainter
        Private ReadOnly _skin As DevExpress.Skins.SkinContainer
        Private ReadOnly _kind As Integer

        Friend Sub New(ByVal skin As DevExpress.Skins.SkinContainer, ByVal kind As Integer)
            _skin = skin
            _kind = kind
        End Sub

        ''' <summary>
        ''' This stub paints from a few fixed colours. A group panel gets a vertical gradient, a
        ''' border gets a one-pixel outline, and any other kind gets a button gradient with that
        ''' same outline. DevExpress skins draw these elements from the skin's own images and
        ''' settings instead.
        ''' </summary>
        Public Sub DrawObject(ByVal e As ObjectInfoArgs)
            Dim g As Graphics = e.Cache.Graphics
            Dim r As Rectangle = e.Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Select Case _kind
                Case 0 ' group panel
                    Using br As New LinearGradientBrush(r, _skin.PanelLight, _skin.PanelDark, LinearGradientMode.Vertical)
                        g.FillRectangle(br, r)
                    End Using
                Case 1 ' border
                    Using p As New Pen(_skin.BorderColor)
                        g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                    End Using
                Case Else ' button
                    Using br As New LinearGradientBrush(r, _skin.ButtonLight, _skin.ButtonDark, LinearGradientMode.Vertical)
                        g.FillRectangle(br, r)
                    End Using
                    Using p As New Pen(_skin.BorderColor)
                        g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                    End Using
            End Select
        End Sub
    End Class

End Namespace

Namespace DevExpress.Skins

    ''' <summary>A named skin: the colours the stand-in paints with.</summary>
    Public Class SkinContainer
        Private ReadOnly _name As String
        Friend PanelLight, PanelDark, BorderColor, ButtonLight, ButtonDark, TextColor As Color

        Friend Sub New(ByVal name As String, ByVal light As Color, ByVal dark As Color, ByVal border As Color, ByVal btnLight As Color, ByVal btnDark As Color, ByVal text As Color)
            _name = name
            PanelLight = light : PanelDark = dark : BorderColor = border
            ButtonLight = btnLight : ButtonDark = btnDark : TextColor = text
        End Sub

        Public ReadOnly Property SkinName As String
            Get
                Return _name
            End Get
        End Property
    End Class

    Public Class SkinContainerCollection
        Inherits System.Collections.ObjectModel.Collection(Of SkinContainer)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As SkinContainer
            Get
                For Each s As SkinContainer In Me
                    If String.Equals(s.SkinName, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class SkinManager
        Private Shared ReadOnly _default As New SkinManager()
        Private ReadOnly _skins As New SkinContainerCollection()

        Private Sub New()
            ' This stub holds only these eight fixed colour sets. Any name that matches none of
            ' them, ignoring case, falls back to the first set through GetSkin. DevExpress ships
            ' many more skins than these.
            _skins.Add(New SkinContainer("Blue", Color.FromArgb(227, 239, 255), Color.FromArgb(175, 210, 255), Color.FromArgb(101, 147, 207), Color.FromArgb(255, 255, 255), Color.FromArgb(193, 217, 249), Color.FromArgb(21, 66, 139)))
            _skins.Add(New SkinContainer("Black", Color.FromArgb(83, 83, 83), Color.FromArgb(40, 40, 40), Color.FromArgb(20, 20, 20), Color.FromArgb(130, 130, 130), Color.FromArgb(60, 60, 60), Color.White))
            _skins.Add(New SkinContainer("Caramel", Color.FromArgb(250, 236, 210), Color.FromArgb(222, 196, 150), Color.FromArgb(160, 118, 66), Color.FromArgb(255, 248, 232), Color.FromArgb(230, 200, 150), Color.FromArgb(90, 60, 20)))
            _skins.Add(New SkinContainer("Money Twins", Color.FromArgb(233, 240, 250), Color.FromArgb(190, 207, 232), Color.FromArgb(97, 120, 160), Color.FromArgb(250, 252, 255), Color.FromArgb(170, 195, 230), Color.FromArgb(30, 57, 91)))
            _skins.Add(New SkinContainer("Lilian", Color.FromArgb(245, 240, 250), Color.FromArgb(215, 200, 230), Color.FromArgb(140, 110, 170), Color.FromArgb(255, 255, 255), Color.FromArgb(205, 185, 225), Color.FromArgb(70, 40, 100)))
            _skins.Add(New SkinContainer("Silver", Color.FromArgb(242, 244, 247), Color.FromArgb(205, 210, 218), Color.FromArgb(130, 138, 150), Color.FromArgb(255, 255, 255), Color.FromArgb(200, 205, 214), Color.FromArgb(40, 40, 40)))
            _skins.Add(New SkinContainer("Green", Color.FromArgb(232, 246, 228), Color.FromArgb(178, 222, 168), Color.FromArgb(80, 140, 70), Color.FromArgb(250, 255, 248), Color.FromArgb(168, 214, 156), Color.FromArgb(30, 80, 25)))
            _skins.Add(New SkinContainer("Coffee", Color.FromArgb(236, 226, 210), Color.FromArgb(190, 170, 140), Color.FromArgb(110, 85, 55), Color.FromArgb(248, 240, 228), Color.FromArgb(200, 180, 150), Color.FromArgb(60, 40, 20)))
        End Sub

        Public Shared ReadOnly Property [Default] As SkinManager
            Get
                Return _default
            End Get
        End Property

        Public ReadOnly Property Skins As SkinContainerCollection
            Get
                Return _skins
            End Get
        End Property

        Friend Function GetSkin(ByVal name As String) As SkinContainer
            Dim s As SkinContainer = _skins(name)
            If s Is Nothing Then s = _skins(0)
            Return s
        End Function
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Class LookAndFeelPainters
        Private ReadOnly _skin As DevExpress.Skins.SkinContainer
        Friend Sub New(ByVal skin As DevExpress.Skins.SkinContainer)
            _skin = skin
        End Sub
        Public ReadOnly Property GroupPanel As DevExpress.Utils.Drawing.ObjectPainter
            Get
                Return New DevExpress.Utils.Drawing.ObjectPainter(_skin, 0)
            End Get
        End Property
        Public ReadOnly Property Border As DevExpress.Utils.Drawing.ObjectPainter
            Get
                Return New DevExpress.Utils.Drawing.ObjectPainter(_skin, 1)
            End Get
        End Property
        Public ReadOnly Property Button As DevExpress.Utils.Drawing.ObjectPainter
            Get
                Return New DevExpress.Utils.Drawing.ObjectPainter(_skin, 2)
            End Get
        End Property
    End Class

    ''' <summary>The skin a control (or, through Default, the whole program) is painted with.</summary>
    Public Class UserLookAndFeel
        Private Shared ReadOnly _default As New UserLookAndFeel(Nothing)
        Private ReadOnly _owner As UserLookAndFeel
        Private _skinName As String = "Blue"

        ''' <summary>Raised on the default look and feel when its skin changes.</summary>
        Public Event StyleChanged As EventHandler

        Friend Sub New(ByVal owner As UserLookAndFeel)
            _owner = owner
        End Sub

        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return _default
            End Get
        End Property

        Public Property UseDefaultLookAndFeel As Boolean = True

        Public Property SkinName As String
            Get
                If UseDefaultLookAndFeel AndAlso _owner IsNot Nothing Then Return _owner.SkinName
                Return _skinName
            End Get
            Set(ByVal value As String)
                If _owner IsNot Nothing Then UseDefaultLookAndFeel = False
                _skinName = value
                RaiseEvent StyleChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
        End Sub

        Public ReadOnly Property Painter As LookAndFeelPainters
            Get
                Return New LookAndFeelPainters(ActiveSkin)
            End Get
        End Property

        Friend ReadOnly Property ActiveSkin As DevExpress.Skins.SkinContainer
            Get
                Return DevExpress.Skins.SkinManager.Default.GetSkin(SkinName)
            End Get
        End Property

        Friend Shared Function NewControlLookAndFeel() As UserLookAndFeel
            Return New UserLookAndFeel(_default)
        End Function
    End Class

    ''' <summary>Sets the skin every control of the program uses.</summary>
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class

End Namespace
