Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx (blank placeholders) by name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("NewbieIDE.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _error() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("error"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _warning() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("warning"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _google() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("google"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
