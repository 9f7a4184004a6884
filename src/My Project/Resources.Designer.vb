Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The pictures in Resources.resx, looked up by name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ASCOM.AutoFlat.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ASCOM() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ASCOM"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
