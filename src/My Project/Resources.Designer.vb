Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("VISitor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property key_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("key_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ErrorCircle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ErrorCircle"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
