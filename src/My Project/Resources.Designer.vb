Namespace My.Resources
    ''' <summary>
    ''' The toolbar images in Resources.resx, read through one ResourceManager.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("RensaTix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property REFRESH() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("REFRESH"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Service() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Service"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
