Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SMSDemoApp.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_go() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_go"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Connection() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connection"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotConnectedPhone() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotConnectedPhone"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
