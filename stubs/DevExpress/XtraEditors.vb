' Stand-in for DevExpress (XtraEditors and its Repository items), written for this project on Windows Forms.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' An editor control: holds its value in EditValue and raises EditValueChanged (and the same
    ''' events of its Properties, with the editor as sender) when the value changes.
    ''' </summary>
    Public Class BaseEdit
        Inherits Control
        Implements ISupportInitialize

        Private _value As Object
        Private _silent As Boolean
        Private _properties As RepositoryItem

        Public Event EditValueChanged As EventHandler

        Friend Sub New(ByVal properties As RepositoryItem)
            _properties = properties
            TabStop = False
        End Sub

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _properties
            End Get
        End Property

        Friend Sub SetProperties(ByVal properties As RepositoryItem)
            _properties = properties
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                _silent = True
                Try
                    ShowValue()
                Finally
                    _silent = False
                End Try
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Sets the value shown without raising any event (a bar item pushing its value).</summary>
        Friend Sub SetValueSilently(ByVal value As Object)
            _value = value
            _silent = True
            Try
                ShowValue()
            Finally
                _silent = False
            End Try
        End Sub

        ''' <summary>Puts EditValue into the inner control.</summary>
        Protected Overridable Sub ShowValue()
        End Sub

        ''' <summary>Called by the inner control when the user changed the value.</summary>
        Protected Sub ValueFromUser(ByVal value As Object)
            If _silent Then Return
            If Object.Equals(_value, value) Then Return
            _value = value
            OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
            If _properties IsNot Nothing Then _properties.RaiseEditValueChanged(Me, e)
        End Sub

        ''' <summary>Hooks the inner control so Leave and KeyPress reach the repository item.</summary>
        Protected Sub HookInner(ByVal inner As Control)
            AddHandler inner.Leave, Sub(s, e)
                                        If _properties IsNot Nothing Then _properties.RaiseLeave(Me, e)
                                    End Sub
            AddHandler inner.KeyPress, Sub(s, e)
                                           OnKeyPress(e)
                                           If _properties IsNot Nothing Then _properties.RaiseKeyPress(Me, e)
                                       End Sub
            AddHandler inner.KeyDown, Sub(s, e) OnKeyDown(e)
            Controls.Add(inner)
        End Sub

        Protected Shared Function ToDecimal(ByVal v As Object, ByVal fallback As Decimal) As Decimal
            Try
                If v Is Nothing OrElse TypeOf v Is DBNull OrElse v.ToString() = "" Then Return fallback
                Return Convert.ToDecimal(v, Globalization.CultureInfo.CurrentCulture)
            Catch
                Return fallback
            End Try
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A one-line text editor; EditValue is its text.</summary>
    Public Class TextEdit
        Inherits BaseEdit
        Friend ReadOnly Box As New TextBox()

        Public Sub New()
            Me.New(New RepositoryItemTextEdit())
        End Sub

        Friend Sub New(ByVal properties As RepositoryItem)
            MyBase.New(properties)
            Box.Dock = DockStyle.Fill
            AddHandler Box.TextChanged, Sub(s, e)
                                            MyBase.OnTextChanged(e)
                                            ValueFromUser(Box.Text)
                                        End Sub
            HookInner(Box)
            Size = New Size(100, Box.PreferredHeight)
        End Sub

        Public Overrides Property Text As String
            Get
                If Box Is Nothing Then Return MyBase.Text
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property

        Protected Overrides Sub ShowValue()
            Box.Text = If(EditValue Is Nothing, "", EditValue.ToString())
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, Box.PreferredHeight, specified)
        End Sub
    End Class

    ''' <summary>A number editor with up/down buttons; EditValue is a Decimal.</summary>
    Public Class SpinEdit
        Inherits BaseEdit
        Private ReadOnly _spin As New NumericUpDown()

        Friend Sub New(ByVal p As RepositoryItemSpinEdit)
            MyBase.New(p)
            _spin.Dock = DockStyle.Fill
            ' When MinValue and MaxValue are both zero, this stub limits the spinner to -1000000
            ' through 1000000, unlike DevExpress, where two zero bounds mean the value is not
            ' limited at all. The bounds are read only once, here, so setting MinValue or MaxValue
            ' after the editor exists does not change it in this stub, whereas DevExpress applies
            ' later changes to the repository item to its editors.
            If p.MinValue = 0 AndAlso p.MaxValue = 0 Then
                _spin.Minimum = -1000000 : _spin.Maximum = 1000000
            Else
                _spin.Minimum = p.MinValue : _spin.Maximum = p.MaxValue
            End If
            If p.IsFloatValue AndAlso p.Increment <> Decimal.Truncate(p.Increment) Then _spin.DecimalPlaces = 2
            _spin.Increment = p.Increment
            AddHandler _spin.ValueChanged, Sub(s, e) ValueFromUser(_spin.Value)
            HookInner(_spin)
            Size = New Size(80, _spin.PreferredHeight)
        End Sub

        Protected Overrides Sub ShowValue()
            Dim d As Decimal = ToDecimal(EditValue, 0)
            _spin.Value = Math.Max(_spin.Minimum, Math.Min(_spin.Maximum, d))
        End Sub

        Public Overrides Property Text As String
            Get
                If _spin Is Nothing Then Return MyBase.Text
                Return _spin.Text
            End Get
            Set(ByVal value As String)
                EditValue = ToDecimal(value, 0)
            End Set
        End Property
    End Class

    ''' <summary>A check box; EditValue is a Boolean.</summary>
    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly _box As New CheckBox()

        Public Event CheckedChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit())
        End Sub

        Friend Sub New(ByVal properties As RepositoryItem)
            MyBase.New(properties)
            _box.Dock = DockStyle.Fill
            _box.Text = DirectCast(properties, RepositoryItemCheckEdit).Caption
            AddHandler DirectCast(properties, RepositoryItemCheckEdit).CaptionChanged, Sub() _box.Text = Me.Properties.Caption
            AddHandler _box.CheckedChanged, Sub(s, e) ValueFromUser(_box.Checked)
            HookInner(_box)
            MyBase.SetValueSilently(False)
            Size = New Size(100, 19)
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return _box.Checked
            End Get
            Set(ByVal value As Boolean)
                EditValue = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If _box Is Nothing Then Return MyBase.Text
                Return _box.Text
            End Get
            Set(ByVal value As String)
                Properties.Caption = value
            End Set
        End Property

        Protected Overrides Sub ShowValue()
            _box.Checked = ToBool(EditValue)
        End Sub

        Friend Shared Function ToBool(ByVal v As Object) As Boolean
            Try
                If v Is Nothing OrElse TypeOf v Is DBNull OrElse v.ToString() = "" Then Return False
                Return CBool(v)
            Catch
                Return False
            End Try
        End Function

        Protected Overrides Sub OnEditValueChanged(ByVal e As EventArgs)
            MyBase.OnEditValueChanged(e)
            RaiseEvent CheckedChanged(Me, e)
            Properties.RaiseCheckedChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A colour swatch with a button that opens the colour dialog.</summary>
    Public Class ColorEdit
        Inherits BaseEdit
        Private ReadOnly _swatch As New Panel()
        Private ReadOnly _button As New Button()

        Friend Sub New(ByVal p As RepositoryItemColorEdit)
            MyBase.New(p)
            _swatch.BorderStyle = BorderStyle.FixedSingle
            _swatch.Dock = DockStyle.Fill
            _button.Width = 20
            AddHandler _button.Paint, Sub(s, e)
                                          Dim x As Integer = _button.Width \ 2 - 4, y As Integer = _button.Height \ 2 - 2
                                          e.Graphics.FillPolygon(Brushes.Black, {New Point(x, y), New Point(x + 8, y), New Point(x + 4, y + 4)})
                                      End Sub
            _button.Dock = DockStyle.Right
            AddHandler _swatch.Click, Sub() PickColor()
            AddHandler _button.Click, Sub() PickColor()
            HookInner(_swatch)
            HookInner(_button)
            Size = New Size(60, 21)
        End Sub

        Friend Shared Function ToColor(ByVal v As Object) As Color
            Try
                If v Is Nothing Then Return Color.Empty
                If TypeOf v Is Color Then Return DirectCast(v, Color)
                If TypeOf v Is Integer Then Return Color.FromArgb(CInt(v))
                Dim s As String = v.ToString().Trim()
                If s.StartsWith("&h", StringComparison.OrdinalIgnoreCase) OrElse s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                    Return Color.FromArgb(255, Color.FromArgb(Convert.ToInt32(s.Substring(2), 16)))
                End If
                Return ColorTranslator.FromHtml(s)
            Catch
                Return Color.Empty
            End Try
        End Function

        Protected Overrides Sub ShowValue()
            _swatch.BackColor = If(ToColor(EditValue).IsEmpty, SystemColors.Window, ToColor(EditValue))
        End Sub

        Private Sub PickColor()
            Dim p As RepositoryItemColorEdit = DirectCast(Properties, RepositoryItemColorEdit)
            Using dlg As New ColorDialog()
                dlg.FullOpen = True
                dlg.Color = ToColor(EditValue)
                Dim custom As New List(Of Integer)
                For Each c As Color In p.CustomColors
                    If Not c.IsEmpty Then custom.Add(ColorTranslator.ToOle(c))
                Next
                dlg.CustomColors = custom.ToArray()
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then
                    Dim c As Color = Color.FromArgb(255, dlg.Color)
                    ShowValueColor(c)
                    If p.StoreColorAsInteger Then ValueFromUser(c.ToArgb()) Else ValueFromUser(c)
                End If
            End Using
        End Sub

        Private Sub ShowValueColor(ByVal c As Color)
            _swatch.BackColor = c
        End Sub
    End Class

    ''' <summary>A slider; EditValue is an Integer.</summary>
    Public Class TrackBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As New TrackBar()

        Public Sub New()
            Me.New(New RepositoryItemTrackBar())
        End Sub

        Friend Sub New(ByVal p As RepositoryItemTrackBar)
            MyBase.New(p)
            _bar.Dock = DockStyle.Fill
            _bar.TickStyle = TickStyle.None
            _bar.AutoSize = False
            ApplyRange()
            AddHandler p.RangeChanged, Sub() ApplyRange()
            AddHandler _bar.ValueChanged, Sub(s, e) ValueFromUser(_bar.Value)
            HookInner(_bar)
            MyBase.SetValueSilently(_bar.Value)
            Size = New Size(100, 24)
        End Sub

        Private Sub ApplyRange()
            Dim p As RepositoryItemTrackBar = DirectCast(Properties, RepositoryItemTrackBar)
            _bar.Minimum = Math.Min(p.Minimum, p.Maximum)
            _bar.Maximum = Math.Max(p.Minimum, p.Maximum)
            _bar.SmallChange = Math.Max(1, p.SmallChange)
            _bar.LargeChange = Math.Max(1, p.LargeChange)
        End Sub

        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(ByVal v As Integer)
                EditValue = v
            End Set
        End Property

        Protected Overrides Sub ShowValue()
            _bar.Value = CInt(Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, ToDecimal(EditValue, _bar.Minimum))))
        End Sub
    End Class

    ''' <summary>A zoom slider (a track bar).</summary>
    Public Class ZoomTrackBarControl
        Inherits TrackBarControl
        Public Sub New()
            MyBase.New(New RepositoryItemZoomTrackBar())
        End Sub
        Friend Sub New(ByVal p As RepositoryItemZoomTrackBar)
            MyBase.New(p)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemZoomTrackBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemZoomTrackBar)
            End Get
        End Property
    End Class

    ''' <summary>A drop-down list with free text; EditValue is the text.</summary>
    Public Class ComboBoxEdit
        Inherits BaseEdit
        Private ReadOnly _combo As New ComboBox()

        Friend Sub New(ByVal p As RepositoryItemComboBox)
            MyBase.New(p)
            _combo.Dock = DockStyle.Fill
            ' The items are copied into the inner combo box once, when the editor is built, so
            ' items added to Items afterwards never show in this stub's drop-down list; DevExpress
            ' reads the list from the repository item, so later additions appear.
            For Each o As Object In p.Items
                _combo.Items.Add(o)
            Next
            AddHandler _combo.TextChanged, Sub(s, e) ValueFromUser(_combo.Text)
            HookInner(_combo)
            Size = New Size(100, _combo.PreferredHeight)
        End Sub

        Protected Overrides Sub ShowValue()
            _combo.Text = If(EditValue Is Nothing, "", EditValue.ToString())
        End Sub
    End Class

    ''' <summary>A progress bar; EditValue is the position.</summary>
    Public Class ProgressBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As New ProgressBar()

        Friend Sub New(ByVal p As RepositoryItemProgressBar)
            MyBase.New(p)
            _bar.Dock = DockStyle.Fill
            _bar.Minimum = p.Minimum
            _bar.Maximum = Math.Max(p.Minimum, p.Maximum)
            AddHandler p.RangeChanged, Sub()
                                           _bar.Minimum = p.Minimum
                                           _bar.Maximum = Math.Max(p.Minimum, p.Maximum)
                                       End Sub
            Controls.Add(_bar)
            Size = New Size(150, 18)
        End Sub

        Protected Overrides Sub ShowValue()
            _bar.Value = CInt(Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, ToDecimal(EditValue, _bar.Minimum))))
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
            BackColor = Color.Transparent
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Private ReadOnly _lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel = DevExpress.LookAndFeel.UserLookAndFeel.NewControlLookAndFeel()
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return _lookAndFeel
            End Get
        End Property
    End Class

    ''' <summary>A button that opens its DropDownControl (a PopupMenu) under it.</summary>
    Public Class DropDownButton
        Inherits SimpleButton
        Public Property DropDownControl As Object
        ''' <summary>
        ''' Every click on this stub opens the popup menu, unlike DevExpress, where clicking the
        ''' main part of the button only raises Click and the menu opens from the arrow, unless
        ''' ActAsDropDown is set.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim menu As DevExpress.XtraBars.PopupMenu = TryCast(DropDownControl, DevExpress.XtraBars.PopupMenu)
            If menu IsNot Nothing Then menu.ShowPopupUnder(Me)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel = DevExpress.LookAndFeel.UserLookAndFeel.NewControlLookAndFeel()
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return _lookAndFeel
            End Get
        End Property
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If Appearance.Options.UseBackColor AndAlso BackColor <> Appearance.BackColor Then BackColor = Appearance.BackColor
            MyBase.OnPaintBackground(e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' The settings of an editor kind. A bar edit item creates a live editor from it; the editor's
    ''' events are raised here with the editor as sender.
    ''' </summary>
    Public MustInherit Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property AutoHeight As Boolean = True

        Public Event EditValueChanged As EventHandler
        Public Event Leave As EventHandler
        Public Event KeyPress As KeyPressEventHandler

        Friend Sub RaiseEditValueChanged(ByVal editor As BaseEdit, ByVal e As EventArgs)
            RaiseEvent EditValueChanged(editor, e)
        End Sub
        Friend Sub RaiseLeave(ByVal editor As BaseEdit, ByVal e As EventArgs)
            RaiseEvent Leave(editor, e)
        End Sub
        Friend Sub RaiseKeyPress(ByVal editor As BaseEdit, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(editor, e)
        End Sub

        ''' <summary>Makes the live editor for a bar edit item.</summary>
        Friend Overridable Function CreateEditor() As BaseEdit
            Return New TextEdit(Me)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemRichTextEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Event CheckedChanged As EventHandler
        Friend Event CaptionChanged As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                RaiseEvent CaptionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(ByVal editor As BaseEdit, ByVal e As EventArgs)
            RaiseEvent CheckedChanged(editor, e)
        End Sub

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property IsFloatValue As Boolean = True
        Public Property Increment As Decimal = 1D

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItem
        Private ReadOnly _custom(15) As Color

        ''' <summary>The custom colours offered in the colour dialog (16 slots).</summary>
        Public ReadOnly Property CustomColors As Color()
            Get
                Return _custom
            End Get
        End Property

        ''' <summary>When True the picked colour is stored as its ARGB Integer.</summary>
        Public Property StoreColorAsInteger As Boolean

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ColorEdit(Me)
        End Function
    End Class

    ''' <summary>A repository item with a Minimum and Maximum; a change raises RangeChanged for
    ''' the editors made from it.</summary>
    Public MustInherit Class RepositoryItemRange
        Inherits RepositoryItem
        Private _min As Integer = 0
        Private _max As Integer
        Friend Event RangeChanged As EventHandler

        Protected Sub New(ByVal maximum As Integer)
            _max = maximum
        End Sub

        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(ByVal value As Integer)
                _min = value
                RaiseEvent RangeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(ByVal value As Integer)
                _max = value
                RaiseEvent RangeChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItemRange

        Public Sub New()
            MyBase.New(10)
        End Sub

        Public Property SmallChange As Integer = 1
        Public Property LargeChange As Integer = 5

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New TrackBarControl(Me)
        End Function
    End Class

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar
        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ZoomTrackBarControl(Me)
        End Function
    End Class

    Public Class RepositoryItemRangeTrackBar
        Inherits RepositoryItemTrackBar
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Private ReadOnly _items As New ComboBoxItemCollection()
        Public ReadOnly Property Items As ComboBoxItemCollection
            Get
                Return _items
            End Get
        End Property
        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Public Sub AddRange(ByVal items As Object())
            For Each o As Object In items
                Add(o)
            Next
        End Sub
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItemRange

        Public Sub New()
            MyBase.New(100)
        End Sub

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ProgressBarControl(Me)
        End Function
    End Class

End Namespace
