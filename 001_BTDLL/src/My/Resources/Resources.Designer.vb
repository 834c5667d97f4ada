Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  BT_DLL's own resources: the Bluetooth status images.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BT_DLL.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BT_OFF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BT_OFF"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BT_LOAD() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BT_LOAD"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BT_ON() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BT_ON"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
