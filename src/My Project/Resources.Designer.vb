Namespace My.Resources
    ' Written by hand: the members of Resources.resx that the code calls.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("W7NBC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bat() As String
            Get
                Return ResourceManager.GetString("bat")
            End Get
        End Property

        Friend ReadOnly Property bru() As String
            Get
                Return ResourceManager.GetString("bru")
            End Get
        End Property

        Friend ReadOnly Property DeveloperIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeveloperIcon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property R32() As Byte()
            Get
                Return CType(ResourceManager.GetObject("R32"), Byte())
            End Get
        End Property

        Friend ReadOnly Property R64() As Byte()
            Get
                Return CType(ResourceManager.GetObject("R64"), Byte())
            End Get
        End Property
    End Module
End Namespace
