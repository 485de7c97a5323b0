' Stand-in for AxShockwaveFlashObjects.AxShockwaveFlash, the ActiveX wrapper of the Flash player
' (and its ShockwaveFlashObjects interface). Flash is not to be had here, so the control plays
' nothing: it shows which movie it holds and the last call it got.
Namespace ShockwaveFlashObjects

    ''' <summary>The player members the program calls.</summary>
    Public Interface IShockwaveFlash
        Property Movie As String
        Property AllowFullScreen As String
        Property CtlScale As String
        Property BackgroundColor As Integer
        Sub LoadMovie(ByVal layer As Integer, ByVal url As String)
        Sub Play()
        Function CallFunction(ByVal request As String) As String
    End Interface

End Namespace

Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits Control
        Implements ShockwaveFlashObjects.IShockwaveFlash, ComponentModel.ISupportInitialize

        Private sMovie As String = ""
        Private sLastCall As String = ""
        Private iBackgroundColor As Integer = -1

        ''' <summary>Designer state of the ActiveX control; nothing is kept from it.</summary>
        Public Property OcxState As AxHost.State

        Public Property AllowFullScreen As String = "false" Implements ShockwaveFlashObjects.IShockwaveFlash.AllowFullScreen
        Public Property CtlScale As String = "ShowAll" Implements ShockwaveFlashObjects.IShockwaveFlash.CtlScale

        Public Property Movie As String Implements ShockwaveFlashObjects.IShockwaveFlash.Movie
            Get
                Return sMovie
            End Get
            Set(ByVal value As String)
                sMovie = If(value, "")
                Called("Movie = " & sMovie)
            End Set
        End Property

        ''' <summary>The player's background, a colour value with red in the high byte (-1: the movie's own).</summary>
        Public Property BackgroundColor As Integer Implements ShockwaveFlashObjects.IShockwaveFlash.BackgroundColor
            Get
                Return iBackgroundColor
            End Get
            Set(ByVal value As Integer)
                iBackgroundColor = value
                If value >= 0 Then BackColor = Color.FromArgb(255, Color.FromArgb(value))
                Called("BackgroundColor = &H" & Hex(value))
            End Set
        End Property

        Public Sub LoadMovie(ByVal layer As Integer, ByVal url As String) Implements ShockwaveFlashObjects.IShockwaveFlash.LoadMovie
            If layer = 0 Then sMovie = If(url, "")
            Called("LoadMovie(" & layer & ", " & url & ")")
        End Sub

        Public Sub Play() Implements ShockwaveFlashObjects.IShockwaveFlash.Play
            Called("Play()")
        End Sub

        ''' <summary>Takes the external-interface request (an invoke XML string); no movie answers it.</summary>
        Public Function CallFunction(ByVal request As String) As String Implements ShockwaveFlashObjects.IShockwaveFlash.CallFunction
            Called("CallFunction(" & request & ")")
            Return ""
        End Function

        Private Sub Called(ByVal text As String)
            sLastCall = text
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim fore As Color = If(BackColor.GetBrightness() < 0.5, Color.White, Color.Black)
            TextRenderer.DrawText(e.Graphics, "Flash movie: " & If(sMovie = "", "(none)", sMovie) & vbCrLf & "Last call: " & sLastCall,
                                  Font, ClientRectangle, fore, TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
