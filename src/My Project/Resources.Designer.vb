Namespace My.Resources
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("yCopy2.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property yCopy2Splash() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yCopy2Splash"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
