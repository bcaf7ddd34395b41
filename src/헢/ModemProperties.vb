Imports System.ComponentModel
Imports System.IO.Ports

Namespace 헢
''' <summary>
''' Adapts one modem's settings and read-back data for a property grid. DeviceName returns the
''' loaded name, and the remaining getters except SimSmsCenter, PinStatus and SignalStrength read
''' the live DeviceManager.Devices entry on every access, so changes made elsewhere show up at once.
''' Those three return text captured once by LoadDevice. Until LoadDevice succeeds, every getter
''' returns the NoDevice text and every setter does nothing. The numbered category names make the
''' grid, which sorts categories alphabetically, list general, modem settings and read-back
''' information in that order.
''' </summary>
<DefaultProperty("Title")>
Public Class ModemProperties
    ''' <summary>
    ''' Name of the loaded device and the key into DeviceManager.Devices; only a successful
    ''' LoadDevice sets it. While it is Nothing or empty, all properties fall back to the NoDevice
    ''' text.
    ''' </summary>
    Dim _deviceName As String = Nothing

    <Description("Nazwa urządzenia nadana w programie")>
    <Browsable(True)>
    <Category("1. Ogólne")>
    <DefaultValue("")>
    <DisplayName("Nazwa urządzenia")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property DeviceName As String
        Get
            ' VB's string = treats Nothing and an empty string as equal, so both an unloaded
            ' object and an empty name take this branch.
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return _deviceName
            End If
        End Get
    End Property

    <Description("Port COM urządzenia")>
    <Browsable(True)>
    <Category("2. Właściwości modemu")>
    <DefaultValue("")>
    <DisplayName("Port")>
    <[ReadOnly](False)>
    <TypeConverterAttribute(GetType(PortNameConverter))>
    <Bindable(False)>
    <DesignOnly(False)>
    Public Property Port As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                ' Looks up the device's settings by name, then by the port key, on each read, so
                ' the grid shows whatever is stored at that moment.
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Port)
            End If
        End Get
        Set(value As String)
            ' Writes straight into the settings entry of the loaded device; with no device loaded
            ' the edit is dropped.
            If _deviceName = Nothing Then Return
            DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Port) = value
        End Set
    End Property

    <Description("PIN zainstalowanej w urządzeniu karty SIM")>
    <Browsable(True)>
    <Category("2. Właściwości modemu")>
    <DefaultValue("")>
    <DisplayName("PIN")>
    <[ReadOnly](False)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public Property Pin As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Pin)
            End If
        End Get
        Set(value As String)
            If _deviceName = Nothing Then Return
            DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Pin) = value
        End Set
    End Property

    ''' <summary>
    ''' This editable value is the stored setting; the value the modem reported at load is shown
    ''' separately, read-only, as SimSmsCenter.
    ''' </summary>
    <Description("Numer centrum SMS operatora, uzupełnij tylko jeśli nie został odczytany z karty SIM!")>
    <Browsable(True)>
    <Category("2. Właściwości modemu")>
    <DefaultValue("")>
    <DisplayName("Centrum SMS")>
    <[ReadOnly](False)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public Property SmsCenter As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_SmsCenter)
            End If
        End Get
        Set(value As String)
            If _deviceName = Nothing Then Return
            DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_SmsCenter) = value
        End Set
    End Property

    <Description("Magazyn wiadomości SMS urządzenia. Nie zmieniaj tej wartości, jeśli nie jest to niezbędne!")>
    <Browsable(True)>
    <Category("2. Właściwości modemu")>
    <DefaultValue("")>
    <DisplayName("Magazyn SMS")>
    <[ReadOnly](False)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public Property SmsStorage As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_SmsStorage)
            End If
        End Get
        Set(value As String)
            If _deviceName = Nothing Then Return
            DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_SmsStorage) = value
        End Set
    End Property

    <Description("Odczytany z karty SIM numer.")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Numer")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property Number As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                ' Reads the Number entry of the device settings, not the _number field that
                ' LoadDevice fills from the modem.
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Number)
            End If
        End Get
    End Property

    <Description("Odczytana z urządzenia nazwa producenta")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Producent")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property Manufacturer As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Manufacturer)
            End If
        End Get
    End Property

    <Description("Odczytana z urządzenia nazwa modelu")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Model")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property Model As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Model)
            End If
        End Get
    End Property

    <Description("Odczytana z urządzenia wersja oprogramowania układowego")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Wersja firmware")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property FirmwareVersion As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Firmware)
            End If
        End Get
    End Property

    <Description("Odczytany z urządzenia IMEI")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("IMEI")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property Imei As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                Return DeviceManager.Devices(_deviceName)(App.ResourceStrings.Key_Imei)
            End If
        End Get
    End Property

    <Description("Numer centrum SMS odczytany z karty SIM")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Centrum SMS")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property SimSmsCenter As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                ' Returns the snapshot taken by LoadDevice; it stays the same until LoadDevice
                ' runs again, even if the modem later reports something new.
                Return _simSmsCenter
            End If
        End Get
    End Property

    <Description("Informacja o statusie kodu PIN")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Status PIN")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property PinStatus As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                ' Snapshot from LoadDevice, derived from the modem's PinRequired flag at that
                ' moment.
                Return _pinStatus
            End If
        End Get
    End Property

    <Description("Parametr zwracany przez modem")>
    <Browsable(True)>
    <Category("3. Informacje odczytane z urządzenia")>
    <DefaultValue("")>
    <DisplayName("Siła sygnału")>
    <[ReadOnly](True)>
    <Bindable(False)>
    <DesignOnly(False)>
    Public ReadOnly Property SignalStrength As String
        Get
            If _deviceName = Nothing Then
                Return App.ResourceStrings.NoDevice
            Else
                ' Holds the label chosen by the quality mapping in LoadDevice, not the raw number.
                Return _signalStrength
            End If
        End Get
    End Property

    ''' <summary>
    ''' Snapshot fields written by LoadDevice; of these, only _simSmsCenter, _pinStatus and
    ''' _signalStrength are returned by the properties above.
    ''' </summary>
    Private _title As String
    Private _number As String
    Private _port As String
    Private _pin As String
    Private _smsCenter As String
    Private _smsStorage As String
    Private _manufacturer As String
    Private _model As String
    Private _firmwareVersion As String
    Private _revision As String
    Private _imei As String
    Private _signalStrength As String
    Private _pinStatus As String
    Private _simSmsCenter As String

    ''' <summary>
    ''' An omitted, Nothing or empty name skips loading, since &lt;&gt; treats Nothing and empty as
    ''' equal, and the object then shows NoDevice everywhere. An unknown name ends in the same
    ''' state, because LoadDevice's result is discarded here.
    ''' </summary>
    Public Sub New(Optional name As String = Nothing)
        If name <> Nothing Then
            LoadDevice(name)
        End If
    End Sub

    ''' <summary>
    ''' Binds this object to a running device and captures its modem-reported values. Returns False,
    ''' boxed in Object, when the name is not a key of DeviceManager.Devices, and True after
    ''' loading.
    ''' </summary>
    Public Function LoadDevice(name) As Object
        Dim runningDevices = DeviceManager.Devices
        ' The check comes before any field is written, so a failed call leaves the object bound to
        ' whatever device it had before, or to none.
        If Not runningDevices.ContainsKey(name) Then Return False
        _deviceName = name
        ' Modem-reported values come from the modem pool under the same name, separately from the
        ' settings entry used by the properties.
        Dim deviceInDirectory As GsmModem = ModemPool.GetModem(_deviceName)
        _number = deviceInDirectory.Extra
        _smsStorage = deviceInDirectory.Storage
        _smsCenter = deviceInDirectory.SmsCenter
        ' IsNot compares string references, not text, so only the very same string instance as
        ' NoDevice is replaced by Unknown; an equal string built elsewhere passes through
        ' unchanged.
        _manufacturer = If(deviceInDirectory.Vendor IsNot App.ResourceStrings.NoDevice, deviceInDirectory.Vendor, App.ResourceStrings.Unknown)
        ' A modem that does not require a PIN gets the OK text; one that requires it gets the
        ' not-OK text.
        _pinStatus = If(Not deviceInDirectory.PinRequired, App.ResourceStrings.PinStatusOk, App.ResourceStrings.PinStatusNotOk)
        _simSmsCenter = If(deviceInDirectory.SmsCenter IsNot App.ResourceStrings.NoDevice, deviceInDirectory.SmsCenter, App.ResourceStrings.Unknown)
        _smsCenter = deviceInDirectory.SmsCenter
        Dim ss As Integer
        ' The result is ignored: unparsable or missing quality text leaves ss at 0, which the
        ' block below reports as no signal.
        Int32.TryParse(deviceInDirectory.Quality, ss)
        ' Maps the numeric quality to a label: for example 12 gives OkText, 31 the maximum text
        ' and 99 unknown. Values outside the listed ranges, such as 50 or -3, fall to Case Else
        ' and show the number between the prefix and suffix strings.
        Select Case ss
            Case 0 To 1 : _signalStrength = App.ResourceStrings.Signal_None
            Case 2 To 9 : _signalStrength = App.ResourceStrings.Signal_Marginal
            Case 10 To 14 : _signalStrength = App.ResourceStrings.OkText
            Case 15 To 19 : _signalStrength = App.ResourceStrings.Signal_Good
            Case 20 To 30 : _signalStrength = App.ResourceStrings.Signal_Excellent
            Case 31 : _signalStrength = App.ResourceStrings.Signal_Maximum
            Case 99 : _signalStrength = App.ResourceStrings.Signal_Unknown
            Case Else : _signalStrength = App.ResourceStrings.Signal_Prefix & ss.ToString & App.ResourceStrings.Signal_Suffix
        End Select
        Return True
    End Function

End Class

''' <summary>
''' Supplies the Port property's choices in the grid: the serial port names present when the list is
''' requested, sorted by port number.
''' </summary>
Public Class PortNameConverter
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Exclusive makes the grid offer a pick-only list, so a port that is not currently present
    ''' cannot be typed in.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        ' Queried on every call, so ports attached or removed while the program runs are reflected
        ' the next time the list opens.
        Dim portNames As String() = SerialPort.GetPortNames()
        ' Ports are sorted by the number left after removing the prefix, so port 10 comes after
        ' port 2, not after port 1. A name without a number (/dev/ttyS0) counts as 0 and is
        ' listed first.
        Return New StandardValuesCollection(portNames.OrderBy(Function(portName) Val(portName.Replace(App.ResourceStrings.ComPortPrefix, String.Empty))).ToList())
    End Function
End Class

End Namespace
