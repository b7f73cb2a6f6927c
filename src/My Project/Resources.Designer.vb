' The project's resources: the six colour images that Form1 draws the pattern and the tiles from.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ukladanka_mag.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property czerwony2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("czerwony2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bialy2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bialy2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebieski() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebieski"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pomarancz() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pomarancz"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zielony() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zielony"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zolty() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zolty"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
