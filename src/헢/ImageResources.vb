Namespace 헢
    ''' <summary>The program's pictures (blank placeholders until real art is supplied).</summary>
    Friend NotInheritable Class ImageResources
        Friend Shared ReadOnly Property AppInfoPicture As Bitmap
            Get
                Return New Bitmap(137, 141)
            End Get
        End Property
    End Class
End Namespace
