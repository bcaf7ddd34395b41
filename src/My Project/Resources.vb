Namespace My.Resources
    ''' <summary>The project's resources: strings from Resources.resx, pictures as blank placeholders.</summary>
    Friend Module Resources
        Friend ReadOnly Property SplashImage As Bitmap
            Get
                Return New Bitmap(440, 297)
            End Get
        End Property
    End Module
End Namespace
