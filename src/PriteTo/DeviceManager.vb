' Keeps an in-memory registry of GSM modem devices read from an XML file, a table of timed or
' permanent locks, and a pool of opened modem connections. LoadDevices fills Devices from the file
' and then calls Refresh, which gets each device's modem from ModemPool, copies hardware details
' into the entry and sets its status from registration and locks. Lock queries purge expired
' entries before they answer, and NextDevice rotates through devices, skipping locked or offline
' ones. ModemPool builds each modem lazily from the matching Devices entry, so a device must be in
' Devices before its modem is requested.
Namespace PriteTo
Module DeviceManager
    ''' <summary>
    ''' WaitForUnlock sleeps 200 ms per try, so 100 tries is about 20 seconds of waiting.
    ''' </summary>
    Public Const MaxWaitCount As Integer = 100
    Public Const StatusReady As Integer = 1
    Public Const StatusOffline As Integer = 0
    Public Const StatusBusy As Integer = 2
    Public Const StatusLocked As Integer = 3

    ''' <summary>
    ''' Maps device id to a property map whose keys come from the resource strings. Status is kept
    ''' as text holding one of the Status constants.
    ''' </summary>
    Public Devices As New Dictionary(Of String, Dictionary(Of String, String))
    ''' <summary>
    ''' Maps a lock key to either an expiry time stored as text or the permanent-lock marker.
    ''' Refresh and RefreshStatus look locks up by the device's port value, not its id.
    ''' </summary>
    Public Locks As New Dictionary(Of String, String)
    Public DeviceFilePath As Object = Common.DataFolder & App.ResourceStrings.DeviceFileName
    Public Operators As New Dictionary(Of String, String)
    ''' <summary>
    ''' This is the round-robin cursor shared by all NextDevice calls. It is reset only when it runs
    ''' past the end.
    ''' </summary>
    Public RotationIndex As Integer = 0

    Public Function NextDevice()
        If Devices.Count = 0 Then Return Nothing

        ' On wrap the first key is returned without a status check, and the cursor stays at 0.
        ' With ready devices A, B and C, calls return A, B, C, A, A, B, C, A.
        If (Devices.Count - 1) < RotationIndex Then
            RotationIndex = 0
            Return Devices.Keys(0).ToString
        End If

        Dim key As String = Devices.Keys(RotationIndex)
        Dim info = Devices.Values(RotationIndex)
        RotationIndex += 1

        ' Status is text, so these comparisons rely on VB's implicit conversion. The recursion
        ' ends at the latest when the cursor passes the end and the wrap branch returns.
        If (info(App.ResourceStrings.StatusKey) = StatusLocked) Or (info(App.ResourceStrings.StatusKey) = StatusOffline) Then Return NextDevice()

        Return key
    End Function

    Public Function AddLock(key As String, Optional permanent As Boolean = False, Optional seconds As Integer = 0) As Boolean
        PurgeExpiredLocks()

        Dim expires As String
        If permanent = False Then
            If seconds > 0 Then
                ' The expiry is stored as text through implicit conversion and read back with
                ' DateTime.Parse here and in PurgeExpiredLocks, so both depend on the current
                ' culture's date format.
                expires = Now.AddSeconds(seconds)
            Else
                ' With no seconds the stored time is now. The lock still lasts about 10.6 seconds,
                ' because that is the grace PurgeExpiredLocks adds.
                expires = Now
            End If
        Else
            expires = App.ResourceStrings.PermanentLock
        End If

        If Locks.ContainsKey(key) Then
            ' An existing entry is replaced only by the permanent marker or by a later expiry
            ' time. Otherwise the current lock, a permanent one included, is kept.
            If (expires = App.ResourceStrings.PermanentLock) Or (Locks(key) <> App.ResourceStrings.PermanentLock AndAlso DateTime.Parse(Locks(key)) < DateTime.Parse(expires)) Then
                Locks(key) = expires
            End If
        Else
            Locks.Add(key, expires)
        End If

        Return True
    End Function

    Public Function RemoveLock(key As String, Optional force As Boolean = False) As Boolean
        PurgeExpiredLocks()

        If Locks.ContainsKey(key) Then
            ' A timed lock is removed in any case. A permanent lock is removed only when force is
            ' True, and the call returns True either way.
            If (Locks(key) <> App.ResourceStrings.PermanentLock) Then
                Locks.Remove(key)
            End If
            If force Then Locks.Remove(key)
        End If
        Return True
    End Function

    Public Function IsLocked(key As String) As Boolean
        PurgeExpiredLocks()

        If Locks.ContainsKey(key) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsPermanentlyLocked(key As String) As Boolean
        ' No purge is done here because permanent entries are never purged.
        If Locks.ContainsKey(key) AndAlso Locks(key) = App.ResourceStrings.PermanentLock Then Return True

        Return False
    End Function

    Public Sub PurgeExpiredLocks()
        On Error Resume Next
        Dim expired As New List(Of String)
        ' Expired keys are collected first and removed in a second loop, because removing from a
        ' Dictionary while enumerating it throws.
        For Each item In Locks
            If (item.Value = App.ResourceStrings.PermanentLock) Then Continue For
            Dim lockedAt = DateTime.Parse(item.Value)
            ' A lock with seconds = 5 made at time T stores T+5 and is dropped on the first purge
            ' after T+15.6.
            If lockedAt.AddSeconds(10.6) < Now Then expired.Add(item.Key)
        Next
        For Each key In expired
            If Locks.ContainsKey(key) Then Locks.Remove(key)
        Next
    End Sub

    Public Sub WaitForUnlock(key As Object)
        Dim tries = 0
        ' Each IsLocked call purges, so a timed lock disappears during the wait.
        Do While IsLocked(key)
            ' On timeout the method only logs and returns, so the caller cannot tell whether the
            ' lock cleared.
            If tries >= MaxWaitCount Then
                Common.WriteLog(App.ResourceStrings.WaitTimeoutPrefix & key & App.ResourceStrings.WaitTimeoutSuffix)
                Return
            Else
                Threading.Thread.Sleep(200)
            End If
            tries += 1
        Loop
    End Sub

    Public Sub LoadOperators()
        Operators.Clear()
        ' A blank code/blank name entry is always present, even when the file is missing.
        Operators.Add(App.ResourceStrings.Blank, App.ResourceStrings.Blank)

        ' The operator file is looked for beside the executing assembly, not in the data folder.
        Dim filePath = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & App.ResourceStrings.OperatorFileName
        If IO.File.Exists(filePath) Then
            Using reader As Xml.XmlReader = Xml.XmlReader.Create(filePath)
                While reader.Read
                    If reader.Name = App.ResourceStrings.OperatorKey Then
                        ' Dictionary.Add throws on a repeated code, which ends the load part-way.
                        Operators.Add(reader.Item(App.ResourceStrings.CodeAttribute).Trim, reader.Item(App.ResourceStrings.NameAttribute).Trim)
                    End If
                End While
            End Using
        End If
    End Sub

    Public Function LoadDevices(Optional clearFirst As Boolean = True)
        ' When the file is missing, Devices is left untouched and Refresh is not called.
        If Not IO.File.Exists(DeviceFilePath) Then
            Return False
        End If

        If clearFirst Then Devices.Clear()

        Dim id = App.ResourceStrings.Blank
        Dim info As New Dictionary(Of String, String)

        Using reader As Xml.XmlReader = Xml.XmlReader.Create(DeviceFilePath)
            While reader.Read
                If reader.IsStartElement Then
                    If (reader.Name = App.ResourceStrings.DeviceElement) Then
                        id = reader.Item(App.ResourceStrings.IdAttribute).Trim
                        ' Each Device start element begins a fresh map with every known key blank
                        ' and status Offline, so fields missing from the file stay blank.
                        info = New Dictionary(Of String, String)
                        info.Add(App.ResourceStrings.PortKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.DescriptionKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.ModelKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.ManufacturerKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.BaudRateKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.RevisionKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.SerialKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.OperatorKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.OptionKey, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.Key_Pin, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.Key_SmsCenter, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.Key_Number, App.ResourceStrings.Blank)
                        info.Add(App.ResourceStrings.StatusKey, StatusOffline)
                    End If
                    ' Only child elements whose name is already a key are copied. ReadInnerXml
                    ' also moves the reader past that element.
                    If info.ContainsKey(reader.Name) Then info(reader.Name) = reader.ReadInnerXml.ToString
                Else
                    ' The entry is stored at the Device end element. With clearFirst False, an id
                    ' already present is replaced and other devices are kept.
                    If (id <> App.ResourceStrings.Blank) And (reader.Name = App.ResourceStrings.DeviceElement) Then
                        If Devices.ContainsKey(id) Then
                            Devices(id) = info
                        Else
                            Devices.Add(id, info)
                        End If
                    End If
                End If
            End While
        End Using

        Refresh()

        Return True
    End Function

    Public Function Refresh()
        For Each entry In Devices
            ' Getting the modem opens it through ModemPool the first time, which can itself mark
            ' the entry Offline.
            Dim device = CType(ModemPool.GetModem(entry.Key), GsmModem)
            Dim info = entry.Value

            If device.ReadDeviceInfo Then
                info(App.ResourceStrings.ManufacturerKey) = device.Vendor.ToString
                info(App.ResourceStrings.ModelKey) = device.Model.ToString
                info(App.ResourceStrings.RevisionKey) = device.Revision.ToString
                info(App.ResourceStrings.SerialKey) = device.Serial.ToString
                info(App.ResourceStrings.OperatorKey) = CStr(device.Extra)
                ' Ready is set only when the operator is known and the modem is registered.
                ' Otherwise the previous status, such as Offline from loading, is kept.
                If (CStr(device.Extra) <> App.ResourceStrings.UnknownOperator) And (device.Registration.ToString <> App.ResourceStrings.UnregisteredState) Then
                    info(App.ResourceStrings.StatusKey) = StatusReady
                End If
            End If

            If IsLocked(info(App.ResourceStrings.PortKey)) Then
                info(App.ResourceStrings.StatusKey) = StatusBusy
            End If

            ' This check runs after the Busy check on purpose. A permanent lock also makes
            ' IsLocked true, so Locked must overwrite Busy.
            If IsPermanentlyLocked(info(App.ResourceStrings.PortKey)) Then
                info(App.ResourceStrings.StatusKey) = StatusLocked
            End If
        Next
        Return True
    End Function

    Public Function RefreshStatus()
        ' On Error Resume Next lets one failing device or step be skipped while the loop goes on.
        On Error Resume Next
        ' This only moves status to Busy, Locked or Offline. Ready is set back only by Refresh.
        For Each entry In Devices
            If IsLocked(entry.Value(App.ResourceStrings.PortKey)) Then
                entry.Value(App.ResourceStrings.StatusKey) = StatusBusy
            End If

            If IsPermanentlyLocked(entry.Value(App.ResourceStrings.PortKey)) Then
                entry.Value(App.ResourceStrings.StatusKey) = StatusLocked
            End If

            Dim device = CType(ModemPool.GetModem(entry.Key), GsmModem)
            ' The closed-port check runs last, so Offline wins over any lock status.
            If Not device.GSMPort.IsOpen Then
                entry.Value(App.ResourceStrings.StatusKey) = StatusOffline
            End If
        Next
        Return True
    End Function

    Public Function Save()
        Dim settings As New Xml.XmlWriterSettings With {.Indent = True}
        ' The whole file is rewritten. Only port, baud rate, option, PIN and SMS centre when
        ' present, and description when present are written. Model, serial, operator and status
        ' are left out, and LoadDevices blanks them until Refresh refills them.
        Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(DeviceFilePath, settings)
        writer.WriteStartDocument()

        writer.WriteStartElement(App.ResourceStrings.DevicesElement)
        For Each entry In Devices
            With writer
                .WriteStartElement(App.ResourceStrings.DeviceElement)
                .WriteAttributeString(App.ResourceStrings.IdAttribute, entry.Key)

                .WriteStartElement(App.ResourceStrings.PortKey)
                .WriteString(entry.Value(App.ResourceStrings.PortKey))
                .WriteEndElement()

                .WriteStartElement(App.ResourceStrings.BaudRateKey)
                .WriteString(entry.Value(App.ResourceStrings.BaudRateKey))
                .WriteEndElement()

                .WriteStartElement(App.ResourceStrings.OptionKey)
                .WriteString(entry.Value(App.ResourceStrings.OptionKey))
                .WriteEndElement()

                For Each key In {App.ResourceStrings.Key_Pin, App.ResourceStrings.Key_SmsCenter}
                    If entry.Value.ContainsKey(key) Then .WriteElementString(key, entry.Value(key))
                Next

                If (entry.Value.ContainsKey(App.ResourceStrings.DescriptionKey)) Then
                    .WriteStartElement(App.ResourceStrings.DescriptionKey)
                    .WriteString(entry.Value(App.ResourceStrings.DescriptionKey))
                    .WriteEndElement()
                End If

                .WriteEndElement()

            End With
        Next
        writer.WriteEndDocument()
        writer.Close()

        Return True
    End Function
End Module

Public Class ModemPool
    ''' <summary>
    ''' Cached modems are keyed by device id and shared by all callers until Release removes them.
    ''' </summary>
    Private Shared modems As New Dictionary(Of String, GsmModem)
    Public Shared Function Contains(key As String)
        If modems.ContainsKey(key) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function GetModem(key As String)
        If Contains(key) = False Then
            ' The device's id must already exist in DeviceManager.Devices; otherwise the
            ' Dictionary indexer throws KeyNotFoundException.
            Dim newModem = New GsmModem(DeviceManager.Devices(key)(App.ResourceStrings.PortKey), DeviceManager.Devices(key)(App.ResourceStrings.Key_Pin), DeviceManager.Devices(key)(App.ResourceStrings.Key_SmsCenter), 0, DeviceManager.Devices(key)(App.ResourceStrings.OptionKey))
            ' A non-numeric baud rate leaves the modem's default rate unchanged.
            If IsNumeric(DeviceManager.Devices(key)(App.ResourceStrings.BaudRateKey)) Then newModem.GSMPort.BaudRate = CInt(DeviceManager.Devices(key)(App.ResourceStrings.BaudRateKey))
            If Not newModem.Connect(True) Then
                DeviceManager.Devices(key)(App.ResourceStrings.StatusKey) = DeviceManager.StatusOffline
            End If

            If (newModem.GSMPort.IsOpen = False) Then
                DeviceManager.Devices(key)(App.ResourceStrings.StatusKey) = DeviceManager.StatusOffline
            End If

            ' The modem is cached even if it failed to connect, so later calls return the same
            ' instance until Release.
            modems.Add(key, newModem)
        End If

        Return modems(key)
    End Function

    Public Shared Function Release(key As String)
        If Contains(key) Then
            With modems(key)
                .Disconnect()
                .Dispose()
            End With
            modems.Remove(key)
        End If

        ' This returns False whether or not a modem was released.
        Return False
    End Function

    Public Shared Function OpenAll()
        For Each entry In DeviceManager.Devices
            GetModem(entry.Key)
        Next
        Return True
    End Function

    Public Shared Function ReleaseAll()
        ' Keys are walked by index from the end because Release removes entries from modems during
        ' the loop.
        For i As Integer = modems.Keys.Count - 1 To 0 Step -1
            Release(modems.Keys(i))
        Next

        Return True
    End Function
End Class
End Namespace
