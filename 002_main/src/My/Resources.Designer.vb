Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Images kept in My/Resources.resx (embedded as main.Resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("main.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Above() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Above"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Beyond() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Beyond"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
