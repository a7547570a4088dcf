Option Strict Off
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The pictures of the seven report layouts shown in SysConfig. The art is missing, so each is a
    ''' blank placeholder image.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private Function Placeholder() As Global.System.Drawing.Bitmap
            Dim b As New Global.System.Drawing.Bitmap(200, 140)
            Using g As Global.System.Drawing.Graphics = Global.System.Drawing.Graphics.FromImage(b)
                g.Clear(Global.System.Drawing.Color.White)
            End Using
            Return b
        End Function

        Friend ReadOnly Property report01() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report02() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report03() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report04() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report05() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report06() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property report07() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
    End Module
End Namespace
