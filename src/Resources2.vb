Namespace App.Support

    ''' <summary>
    ''' The close button's images, read from Resources2.resx.
    ''' </summary>
    Public Module Resources2
        ''' <summary>
        ''' The base name carries no namespace, so it must equal the embedded resource's name
        ''' exactly; otherwise the first GetObject throws MissingManifestResourceException.
        ''' </summary>
        Private ReadOnly resourceMan As New System.Resources.ResourceManager("Resources2", GetType(Resources2).Assembly)

        Public ReadOnly Property close_0() As Bitmap
            Get
                ' A name absent from the resources gives Nothing, which CType passes on unchanged.
                Return CType(resourceMan.GetObject("close_0"), Bitmap)
            End Get
        End Property

        Public ReadOnly Property close_1() As Bitmap
            Get
                Return CType(resourceMan.GetObject("close_1"), Bitmap)
            End Get
        End Property
    End Module

End Namespace
