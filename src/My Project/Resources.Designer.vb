Namespace My.Resources

    ''' <summary>
    ''' The images of My Project/Resources.resx, named 1 to 5, that the drum pads show.
    ''' </summary>
    Friend Module Resources

        Private ReadOnly resourceMan As New Global.System.Resources.ResourceManager("MusicTools.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property _1() As System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2() As System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3() As System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4() As System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _5() As System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("5"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
