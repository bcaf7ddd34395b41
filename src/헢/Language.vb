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
        Public Const CANNOT_UPDATED_DATABASE As String = "The task could not be saved."
    End Class
End Namespace
