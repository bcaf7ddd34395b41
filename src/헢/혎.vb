Namespace 헢
    ''' <summary>The device store and its port locks under their hidden names (PriteTo.DeviceManager).</summary>
    Public Module 혎
        Public ReadOnly Property 햹혠 As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return DeviceManager.Devices
            End Get
        End Property

        Public Function 헢(port As String) As Boolean
            Return DeviceManager.IsLocked(port)
        End Function

        Public Function 헢(port As String, permanent As Boolean, Optional seconds As Integer = 0) As Boolean
            Return DeviceManager.AddLock(port, permanent, seconds)
        End Function

        Public Function 헢(port As String, force As Boolean) As Boolean
            Return DeviceManager.RemoveLock(port, force)
        End Function
    End Module
End Namespace
