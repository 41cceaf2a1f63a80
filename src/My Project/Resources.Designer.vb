Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx (blank placeholders), as My.Resources.X or
    ''' My.Resources.Resources.X.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MSTGen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property blank() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blank"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prismf1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("prismf1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_spoide() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_spoide"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_clock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_clock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_pencil() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_pencil"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
