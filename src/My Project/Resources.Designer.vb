Namespace My.Resources

    ''' <summary>
    ''' Typed access to the images of My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("modGeografia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buscar() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buscar"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
