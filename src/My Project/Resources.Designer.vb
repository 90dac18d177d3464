Namespace My.Resources
    ' The images of the RSS追加 and RSS削除 menu items, read from Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property add_url() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_url"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property del_url() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del_url"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
