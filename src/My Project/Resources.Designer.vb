Namespace My.Resources
    '#########################################################################
    '　My Project/Resources.resx の画像
    '#########################################################################
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GALTEVIO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property WORLD1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WORLD1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arw08rt() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arw08rt"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arw08lt() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arw08lt"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
