Namespace 헢
    ''' <summary>What the device form adds to the device store (PriteTo.DeviceManager).</summary>
    Public Module 모뎀설정
        ''' <summary>Ports given to a device in this run.</summary>
        Public ReadOnly DeviceList As New Dictionary(Of String, Boolean)

        ''' <summary>The SMS centres the devices use, to pick from.</summary>
        Public ReadOnly Property SMSCenterList As Dictionary(Of String, String)
            Get
                Dim centres As New Dictionary(Of String, String)
                For Each info In DeviceManager.Devices.Values
                    Dim centre = If(info.ContainsKey(App.ResourceStrings.Key_SmsCenter), info(App.ResourceStrings.Key_SmsCenter), "")
                    If centre <> "" AndAlso Not centres.ContainsKey(centre) Then centres.Add(centre, centre)
                Next
                Return centres
            End Get
        End Property

        ''' <summary>Writes the device file; entries added by the form get the keys a loaded device has.</summary>
        Public Sub 설정파일_쓰기()
            For Each info In DeviceManager.Devices.Values
                For Each key In {App.ResourceStrings.BaudRateKey, App.ResourceStrings.DescriptionKey, App.ResourceStrings.ModelKey, App.ResourceStrings.ManufacturerKey, App.ResourceStrings.RevisionKey, App.ResourceStrings.SerialKey, App.ResourceStrings.OperatorKey, App.ResourceStrings.Key_Number}
                    If Not info.ContainsKey(key) Then info.Add(key, App.ResourceStrings.Blank)
                Next
                If Not info.ContainsKey(App.ResourceStrings.StatusKey) Then info.Add(App.ResourceStrings.StatusKey, DeviceManager.StatusOffline)
            Next
            DeviceManager.Save()
        End Sub
    End Module
End Namespace
