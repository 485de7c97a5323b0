''' <summary>
''' One entry of the recent-books list in the application menu, made by MRUArrayList: the access
''' key (Caption, e.g. "&amp;1"), the book's file name (Text) and a pin image. Tag holds the book's
''' full path. Clicking the caption or the name raises LabelClick; clicking the image pins or
''' unpins the entry (Checked), showing SelectedImage while pinned and Image otherwise.
''' </summary>
Public Class AppMenuFileLabel
    Inherits System.Windows.Forms.Panel

    Private WithEvents LblCaption As New System.Windows.Forms.Label
    Private WithEvents LblText As New System.Windows.Forms.Label
    Private WithEvents PctPin As New System.Windows.Forms.PictureBox

    Private m_Checked As Boolean
    Private m_AutoHeight As Boolean
    Private m_Image As Image
    Private m_SelectedImage As Image

    Public Event LabelClick As EventHandler

    Public Sub New()
        LblCaption.Dock = DockStyle.Left
        LblCaption.Width = 24
        LblCaption.TextAlign = ContentAlignment.MiddleCenter
        LblText.Dock = DockStyle.Fill
        LblText.TextAlign = ContentAlignment.MiddleLeft
        LblText.AutoEllipsis = True
        PctPin.Dock = DockStyle.Right
        PctPin.Width = 24
        PctPin.SizeMode = PictureBoxSizeMode.CenterImage
        PctPin.Cursor = Cursors.Hand
        ' The filling label is added first, so it is docked last, between the other two.
        Me.Controls.Add(LblText)
        Me.Controls.Add(PctPin)
        Me.Controls.Add(LblCaption)
        Me.Height = 24
    End Sub

    ''' <summary>The file name shown for the book.</summary>
    Public Overrides Property Text() As String
        Get
            Return LblText.Text
        End Get
        Set(ByVal value As String)
            LblText.Text = value
        End Set
    End Property

    ''' <summary>The entry's number; an ampersand makes the digit after it the access key.</summary>
    Public Property Caption() As String
        Get
            Return LblCaption.Text
        End Get
        Set(ByVal value As String)
            LblCaption.Text = value
        End Set
    End Property

    ''' <summary>True while the entry is pinned; MRUArrayList never trims a pinned entry.</summary>
    Public Property Checked() As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal value As Boolean)
            m_Checked = value
            ShowPinImage()
        End Set
    End Property

    ''' <summary>When True the height follows the font, with room for a 16 pixel image.</summary>
    Public Property AutoHeight() As Boolean
        Get
            Return m_AutoHeight
        End Get
        Set(ByVal value As Boolean)
            m_AutoHeight = value
            If m_AutoHeight Then Me.Height = Math.Max(Me.Font.Height, 16) + 8
        End Set
    End Property

    ''' <summary>The pin image of an entry that is not pinned.</summary>
    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            m_Image = value
            ShowPinImage()
        End Set
    End Property

    ''' <summary>The pin image of a pinned entry.</summary>
    Public Property SelectedImage() As Image
        Get
            Return m_SelectedImage
        End Get
        Set(ByVal value As Image)
            m_SelectedImage = value
            ShowPinImage()
        End Set
    End Property

    Private Sub ShowPinImage()
        If m_Checked Then
            PctPin.Image = m_SelectedImage
        Else
            PctPin.Image = m_Image
        End If
    End Sub

    Private Sub Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblText.Click, LblCaption.Click
        RaiseEvent LabelClick(Me, EventArgs.Empty)
    End Sub

    Private Sub PctPin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PctPin.Click
        Me.Checked = Not Me.Checked
    End Sub

End Class
