Namespace My.Resources
    ''' <summary>
    ''' The program's own resources (My Project\Resources.resx).
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ReadIR3Mod2014.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CopyHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CopyHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Find_VS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Find_VS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PrintHS"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
