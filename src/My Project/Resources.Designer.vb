Namespace My.Resources

    ''' <summary>The main window's images, from My Project/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property grabar4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("grabar4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salir1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("salir1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property llaveDigital3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("llaveDigital3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pen"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
