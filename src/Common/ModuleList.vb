Namespace Common
    ''' <summary>The devices (PriteTo.DeviceManager.Devices) as the HTTP API lists them: modules.</summary>
    Public NotInheritable Class ModuleList
        Public Shared ReadOnly Property Modules As Dictionary(Of String, Dictionary(Of String, Object))
            Get
                Dim list As New Dictionary(Of String, Dictionary(Of String, Object))
                For Each device In PriteTo.DeviceManager.Devices.ToList()
                    Dim info = device.Value
                    Dim status = CInt(Val(info(App.ResourceStrings.StatusKey)))
                    list.Add(device.Key, New Dictionary(Of String, Object) From {
                        {App.ResourceStrings.ModuleNameKey, device.Key},
                        {App.ResourceStrings.TitleKey, info(App.ResourceStrings.DescriptionKey)},
                        {App.ResourceStrings.SendPortKey, info(App.ResourceStrings.PortKey)},
                        {App.ResourceStrings.ReceivePortKey, info(App.ResourceStrings.PortKey)},
                        {App.ResourceStrings.TypeKey, info(App.ResourceStrings.ModelKey)},
                        {App.ResourceStrings.EnableKey, status},
                        {App.ResourceStrings.EnableTextKey, {"offline", "ready", "busy", "locked"}(Math.Max(0, Math.Min(3, status)))}})
                Next
                Return list
            End Get
        End Property
    End Class
End Namespace
