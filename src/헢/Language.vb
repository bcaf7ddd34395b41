Namespace 헢
    ''' <summary>The texts of the task screen.</summary>
    Public NotInheritable Class Language
        Public Const INACTIVE_DEVICE As String = "(no device change)"
        Public Const NOT_AVAILABLE As String = "-"
        Public Const NO_EVENT_DEFINED As String = "Unknown"
        Public Const STATUS_READY As String = "Ready"
        Public Const STATUS_STOP As String = "Stop"
        Public Const STATUS_CANCELED As String = "Canceled"
        Public Const STATUS_START As String = "Start"
        Public Const STATUS_BUSY As String = "Paused"
        Public Const STATUS_ERROR As String = "Error"
        Public Const STATUS_FINISHED As String = "Finished"
        ''' <summary>Also the device key of the device's type (the same key as the model).</summary>
        Public Shared ReadOnly STATUS_PAID As String = App.ResourceStrings.ModelKey
        Public Const CANNOT_UPDATED_DATABASE As String = "The task could not be saved."
    End Class

    ''' <summary>The devices (PriteTo.DeviceManager) as the task and bulk send screens see them.</summary>
    Public Module 장치
        Public ReadOnly Property Devices As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return DeviceManager.Devices
            End Get
        End Property
    End Module

    Public NotInheritable Class Settings
        Public Shared ReadOnly Property MobileDevices As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return DeviceManager.Devices
            End Get
        End Property

        ''' <summary>The next device in turn that is not offline or locked.</summary>
        Public Shared Function GetDefaultDevice() As String
            Return DeviceManager.NextDevice()
        End Function
    End Class
End Namespace
