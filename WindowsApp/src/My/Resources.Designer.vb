Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  The program's images. Each one is a .png in the Resources folder, embedded in the assembly
    '''  as WindowsApp.<name>.png; every read returns a new Bitmap that the caller owns.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        '''<summary>
        '''  The bitmap is copied so that it does not depend on the resource stream, which is
        '''  closed here.
        '''</summary>
        Private Function GetBitmap(ByVal name As String) As Global.System.Drawing.Bitmap
            Using stream As Global.System.IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("WindowsApp." & name & ".png")
                Using image As New Global.System.Drawing.Bitmap(stream)
                    Return New Global.System.Drawing.Bitmap(image)
                End Using
            End Using
        End Function

        Friend ReadOnly Property agt_action_success() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("agt_action_success")
            End Get
        End Property

        Friend ReadOnly Property BlancPage() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("BlancPage")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_BC() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_BC")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_BL() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_BL")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_BR() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_BR")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_MC() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_MC")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_ML() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_ML")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_MR() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_MR")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_TC() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_TC")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_TL() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_TL")
            End Get
        End Property

        Friend ReadOnly Property Logo_pos_TR() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Logo_pos_TR")
            End Get
        End Property

        Friend ReadOnly Property ok() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ok")
            End Get
        End Property

        Friend ReadOnly Property TrialStamp() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("TrialStamp")
            End Get
        End Property

        Friend ReadOnly Property waitpage() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("waitpage")
            End Get
        End Property
    End Module
End Namespace
