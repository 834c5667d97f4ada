' STAND-IN for the commercial wclBluetooth library (namespaces wclBluetooth and wclCommunication),
' which cannot be had here. Only the members that BT_DLL calls. The Bluetooth LE devices it "finds"
' are read from a plain device file whose path the environment variable BT_DEVICE_FILE gives (format
' in README.md). Reads return the stored value (no data where none is stored); a write stores it and
' saves the file. No file: no radio. Failures return non-zero error codes.
Imports System.IO

Namespace wclCommunication
    Public Enum wclClientState
        csDisconnected
        csPreparing
        csConnecting
        csConnected
        csDisconnecting
    End Enum
End Namespace

Namespace wclBluetooth
    Public Enum wclBluetoothDiscoverKind
        dkClassic
        dkBle
    End Enum

    Public Enum wclBluetoothDeviceType
        dtUnknown
        dtClassic
        dtBle
        dtMixed
    End Enum

    Public Enum wclGattOperationFlag
        goNone
        goReadFromDevice
    End Enum

    Public Enum wclGattProtectionLevel
        plNone
    End Enum

    Public Class wclGattUuid
        Public IsShortUuid As Boolean
        Public ShortUuid As UShort
        Public LongUuid As Guid

        Public Overrides Function ToString() As String
            Return If(IsShortUuid, ShortUuid.ToString("X4"), LongUuid.ToString)
        End Function
    End Class

    Public Class wclGattService
        Public Uuid As wclGattUuid
        Public Handle As UShort
    End Class

    Public Class wclGattCharacteristic
        Public Uuid As wclGattUuid
        Public ServiceHandle As UShort
        Public Handle As UShort
        Public ValueHandle As UShort
        Public IsBroadcastable As Boolean
        Public IsReadable As Boolean
        Public IsWritable As Boolean
        Public IsWritableWithoutResponse As Boolean
        Public IsSignedWritable As Boolean
        Public IsNotifiable As Boolean
        Public IsIndicatable As Boolean
        Public HasExtendedProperties As Boolean
    End Class

    Public Class wclGattDescriptor
    End Class

    ''' <summary>One device of the device file, read afresh for every call.</summary>
    Friend Class RemoteDevice
        Public Address As Long
        Public Rssi As SByte
        Public Paired As Boolean
        Public Pairing As String
        Public Name As String
        Public Line As Integer
        Public Services As New List(Of wclGattService)
        Public Characteristics As New List(Of wclGattCharacteristic)
        Public Values As New List(Of Byte())
        Public ValueLines As New List(Of Integer)
    End Class

    Friend Module DeviceFile
        Friend Const E_RADIO_UNAVAILABLE As Integer = &H10001
        Friend Const E_DEVICE_NOT_FOUND As Integer = &H10002
        Friend Const E_NOT_CONNECTED As Integer = &H10003
        Friend Const E_ALREADY_CONNECTED As Integer = &H10004
        Friend Const E_NOT_FOUND As Integer = &H10005
        Friend Const E_NOT_SUPPORTED As Integer = &H10006
        Friend Const E_PAIRING_FAILED As Integer = &H10007

        Private Function FilePath() As String
            Return Environment.GetEnvironmentVariable("BT_DEVICE_FILE")
        End Function

        Friend Function Present() As Boolean
            Return Not String.IsNullOrEmpty(FilePath()) AndAlso File.Exists(FilePath())
        End Function

        Private Function Fields(ByVal line As String) As String()
            Return line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        End Function

        Private Function ParseUuid(ByVal text As String) As wclGattUuid
            If text.Length = 4 Then Return New wclGattUuid With {.IsShortUuid = True, .ShortUuid = Convert.ToUInt16(text, 16)}
            Return New wclGattUuid With {.LongUuid = New Guid(text)}
        End Function

        Friend Function Load() As List(Of RemoteDevice)
            Dim devices As New List(Of RemoteDevice)
            If Not Present() Then Return devices
            Dim lines() As String = File.ReadAllLines(FilePath())
            Dim handle As UShort = 0
            Dim service As wclGattService = Nothing
            For i As Integer = 0 To lines.Length - 1
                Dim f() As String = Fields(lines(i))
                If f.Length = 0 OrElse f(0).StartsWith("#") Then Continue For
                Select Case f(0).ToLower
                    Case "device"
                        devices.Add(New RemoteDevice With {.Address = Convert.ToInt64(f(1), 16), .Rssi = SByte.Parse(f(2)), .Paired = f(3) = "1",
                                    .Pairing = f(4).ToLower, .Name = String.Join(" ", f, 5, f.Length - 5), .Line = i})
                        handle = 0
                    Case "service"
                        handle += 1US
                        service = New wclGattService With {.Uuid = ParseUuid(f(1)), .Handle = handle}
                        devices.Last.Services.Add(service)
                    Case "char"
                        Dim p() As String = f(2).ToLower.Split(","c)
                        devices.Last.Characteristics.Add(New wclGattCharacteristic With {.Uuid = ParseUuid(f(1)), .ServiceHandle = service.Handle,
                            .Handle = handle + 1US, .ValueHandle = handle + 2US, .IsReadable = p.Contains("read"), .IsWritable = p.Contains("write"),
                            .IsWritableWithoutResponse = p.Contains("writenoresponse"), .IsNotifiable = p.Contains("notify"),
                            .IsIndicatable = p.Contains("indicate"), .IsBroadcastable = p.Contains("broadcast"),
                            .IsSignedWritable = p.Contains("signed"), .HasExtendedProperties = p.Contains("extended")})
                        handle += 2US
                        Dim hex As String = If(f.Length > 3, f(3), "")
                        Dim value(hex.Length \ 2 - 1) As Byte
                        For b As Integer = 0 To value.Length - 1
                            value(b) = Convert.ToByte(hex.Substring(b * 2, 2), 16)
                        Next
                        devices.Last.Values.Add(value)
                        devices.Last.ValueLines.Add(i)
                End Select
            Next
            Return devices
        End Function

        ''' <summary>Sets one whitespace-separated field of one line and saves the file.</summary>
        Friend Sub Save(ByVal line As Integer, ByVal field As Integer, ByVal value As String)
            Dim lines() As String = File.ReadAllLines(FilePath())
            Dim f As New List(Of String)(Fields(lines(line)))
            While f.Count <= field
                f.Add("")
            End While
            f(field) = value
            lines(line) = String.Join(" ", f)
            File.WriteAllLines(FilePath(), lines)
        End Sub

        Friend Function Find(ByVal address As Long, ByRef device As RemoteDevice) As Integer
            If Not Present() Then Return E_RADIO_UNAVAILABLE
            device = Load().FirstOrDefault(Function(d) d.Address = address)
            Return If(device Is Nothing, E_DEVICE_NOT_FOUND, 0)
        End Function
    End Module

    Public Class wclBluetoothManager
        Private Radios As New List(Of wclBluetoothRadio)

        Public Event OnDeviceFound(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Long)
        Public Event OnDiscoveringStarted(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio)
        Public Event OnDiscoveringCompleted(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal [Error] As Integer)
        Public Event OnNumericComparison(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Long, ByVal Number As UInteger, ByRef Confirm As Boolean)
        Public Event OnPasskeyNotification(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Long, ByVal Passkey As UInteger)
        Public Event OnPasskeyRequest(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Long, ByRef Passkey As UInteger)
        Public Event OnPinRequest(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Long, ByRef Pin As String)

        ''' <summary>One radio while the device file exists, none otherwise.</summary>
        Public Function Open() As Integer
            Radios.Clear()
            If DeviceFile.Present() Then Radios.Add(New wclBluetoothRadio(Me))
            Return 0
        End Function

        Public Function Close() As Integer
            Radios.Clear()
            Return 0
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Radios.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal Index As Integer) As wclBluetoothRadio
            Get
                Return Radios(Index)
            End Get
        End Property

        ''' <summary>Discovery runs at once: every device of the file is found.</summary>
        Friend Function Discover(ByVal radio As wclBluetoothRadio) As Integer
            RaiseEvent OnDiscoveringStarted(Me, radio)
            For Each device As RemoteDevice In DeviceFile.Load()
                RaiseEvent OnDeviceFound(Me, radio, device.Address)
            Next
            RaiseEvent OnDiscoveringCompleted(Me, radio, 0)
            Return 0
        End Function

        ''' <summary>Raises the request that the device's pairing kind asks for; True once paired.</summary>
        Friend Function Pair(ByVal radio As wclBluetoothRadio, ByVal device As RemoteDevice) As Boolean
            Select Case device.Pairing
                Case "pin"
                    Dim pin As String = ""
                    RaiseEvent OnPinRequest(Me, radio, device.Address, pin)
                    If pin = "" Then Return False
                Case "passkey"
                    Dim passkey As UInteger = UInteger.MaxValue
                    RaiseEvent OnPasskeyRequest(Me, radio, device.Address, passkey)
                    If passkey > 999999UI Then Return False
                Case "numeric"
                    Dim confirm As Boolean = False
                    ' The number offered for comparison is the address modulo 1000000, not a
                    ' number that comes from the pairing device as in wclBluetooth.
                    RaiseEvent OnNumericComparison(Me, radio, device.Address, CUInt(device.Address Mod 1000000), confirm)
                    If Not confirm Then Return False
            End Select
            DeviceFile.Save(device.Line, 3, "1")
            Return True
        End Function
    End Class

    Public Class wclBluetoothRadio
        Friend ReadOnly Manager As wclBluetoothManager

        Friend Sub New(ByVal manager As wclBluetoothManager)
            Me.Manager = manager
        End Sub

        Public ReadOnly Property Available As Boolean
            Get
                Return DeviceFile.Present()
            End Get
        End Property

        ''' <summary>
        ''' Does nothing and returns 0; wclBluetooth's Terminate stops a running discovery, but here
        ''' Discover has always finished before it returns.
        ''' </summary>
        Public Function Terminate() As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Timeout and Kind are ignored and discovery finishes inside the call:
        ''' OnDiscoveringStarted, every OnDeviceFound and OnDiscoveringCompleted are raised before
        ''' Discover returns, whereas wclBluetooth only starts the search and raises those events
        ''' afterwards.
        ''' </summary>
        Public Function Discover(ByVal Timeout As Byte, ByVal Kind As wclBluetoothDiscoverKind) As Integer
            If Not Available Then Return E_RADIO_UNAVAILABLE
            Return Manager.Discover(Me)
        End Function

        Public Function GetRemoteRssi(ByVal Address As Long, ByRef Rssi As SByte) As Integer
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            If result = 0 Then Rssi = device.Rssi
            Return result
        End Function

        Public Function GetRemoteName(ByVal Address As Long, ByRef Name As String) As Integer
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            If result = 0 Then Name = device.Name
            Return result
        End Function

        Public Function GetRemoteDeviceType(ByVal Address As Long, ByRef DevType As wclBluetoothDeviceType) As Integer
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            ' Every device in the file reports dtBle here, whereas wclBluetooth reports the type
            ' the device actually has.
            If result = 0 Then DevType = wclBluetoothDeviceType.dtBle
            Return result
        End Function

        Public Function GetRemoteConnectedStatus(ByVal Address As Long, ByRef Connected As Boolean) As Integer
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            If result = 0 Then Connected = wclGattClient.ConnectedAddresses.Contains(Address)
            Return result
        End Function

        Public Function GetRemotePaired(ByVal Address As Long, ByRef Paired As Boolean) As Integer
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            If result = 0 Then Paired = device.Paired
            Return result
        End Function
    End Class

    Public Class wclGattClient
        Friend Shared ConnectedAddresses As New List(Of Long)

        Public Address As Long
        Private FState As wclCommunication.wclClientState = wclCommunication.wclClientState.csDisconnected
        Private FRadio As wclBluetoothRadio
        Private Subscribed As New List(Of UShort)

        Public Event OnConnect(ByVal Sender As Object, ByVal [Error] As Integer)
        Public Event OnDisconnect(ByVal Sender As Object, ByVal Reason As Integer)

        Public ReadOnly Property State As wclCommunication.wclClientState
            Get
                Return FState
            End Get
        End Property

        Public ReadOnly Property Radio As wclBluetoothRadio
            Get
                Return FRadio
            End Get
        End Property

        ''' <summary>
        ''' Pairing and connecting finish inside the call and OnConnect is raised before Connect
        ''' returns, whereas in wclBluetooth Connect only starts the connection and OnConnect
        ''' arrives later with the result.
        ''' </summary>
        Public Function Connect(ByVal Radio As wclBluetoothRadio) As Integer
            If FState <> wclCommunication.wclClientState.csDisconnected Then Return E_ALREADY_CONNECTED
            If Radio Is Nothing OrElse Not Radio.Available Then Return E_RADIO_UNAVAILABLE
            Dim device As RemoteDevice = Nothing
            Dim result As Integer = Find(Address, device)
            If result <> 0 Then Return result
            If Not device.Paired AndAlso device.Pairing <> "none" AndAlso Not Radio.Manager.Pair(Radio, device) Then Return E_PAIRING_FAILED
            FRadio = Radio
            FState = wclCommunication.wclClientState.csConnected
            ConnectedAddresses.Add(Address)
            RaiseEvent OnConnect(Me, 0)
            Return 0
        End Function

        Public Function Disconnect() As Integer
            If FState <> wclCommunication.wclClientState.csConnected Then Return E_NOT_CONNECTED
            FState = wclCommunication.wclClientState.csDisconnected
            ConnectedAddresses.Remove(Address)
            Subscribed.Clear()
            RaiseEvent OnDisconnect(Me, 0)
            Return 0
        End Function

        ''' <summary>The connected device, read afresh from the file.</summary>
        Private Function Device(ByRef found As RemoteDevice) As Integer
            If FState <> wclCommunication.wclClientState.csConnected Then Return E_NOT_CONNECTED
            Return Find(Address, found)
        End Function

        ''' <summary>The index of a characteristic in the connected device, or an error code.</summary>
        Private Function Locate(ByVal Characteristic As wclGattCharacteristic, ByRef found As RemoteDevice, ByRef index As Integer) As Integer
            Dim result As Integer = Device(found)
            If result <> 0 Then Return result
            index = found.Characteristics.FindIndex(Function(c) c.Handle = Characteristic.Handle)
            Return If(index < 0, E_NOT_FOUND, 0)
        End Function

        ''' <summary>
        ''' OperationFlag is ignored here and in the characteristic reads: data always comes afresh
        ''' from the device file, whereas wclBluetooth uses the flag to choose between cached data
        ''' and a read from the device.
        ''' </summary>
        Public Function ReadServices(ByVal OperationFlag As wclGattOperationFlag, ByRef Services() As wclGattService) As Integer
            Dim found As RemoteDevice = Nothing
            Dim result As Integer = Device(found)
            If result = 0 Then Services = found.Services.ToArray
            Return result
        End Function

        Public Function ReadCharacteristics(ByVal Service As wclGattService, ByVal OperationFlag As wclGattOperationFlag, ByRef Characteristics() As wclGattCharacteristic) As Integer
            Dim found As RemoteDevice = Nothing
            Dim result As Integer = Device(found)
            If result <> 0 Then Return result
            If Not found.Services.Any(Function(s) s.Handle = Service.Handle) Then Return E_NOT_FOUND
            Characteristics = found.Characteristics.Where(Function(c) c.ServiceHandle = Service.Handle).ToArray
            Return 0
        End Function

        Public Function ReadCharacteristicValue(ByVal Characteristic As wclGattCharacteristic, ByVal OperationFlag As wclGattOperationFlag, ByRef Value() As Byte, ByVal Protection As wclGattProtectionLevel) As Integer
            Dim found As RemoteDevice = Nothing
            Dim index As Integer
            Dim result As Integer = Locate(Characteristic, found, index)
            If result <> 0 Then Return result
            If Not found.Characteristics(index).IsReadable Then Return E_NOT_SUPPORTED
            Value = If(found.Values(index).Length = 0, Nothing, found.Values(index))
            Return 0
        End Function

        Public Function WriteCharacteristicValue(ByVal Characteristic As wclGattCharacteristic, ByVal Value() As Byte, ByVal Protection As wclGattProtectionLevel) As Integer
            Dim found As RemoteDevice = Nothing
            Dim index As Integer
            Dim result As Integer = Locate(Characteristic, found, index)
            If result <> 0 Then Return result
            If Not found.Characteristics(index).IsWritable Then Return E_NOT_SUPPORTED
            DeviceFile.Save(found.ValueLines(index), 3, BitConverter.ToString(Value).Replace("-", ""))
            Return 0
        End Function

        ''' <summary>
        ''' Only records the handle: this stub has no OnCharacteristicChanged event, so unlike
        ''' wclBluetooth no notification or indication ever reaches the caller.
        ''' </summary>
        Public Function Subscribe(ByVal Characteristic As wclGattCharacteristic) As Integer
            Dim found As RemoteDevice = Nothing
            Dim index As Integer
            Dim result As Integer = Locate(Characteristic, found, index)
            If result <> 0 Then Return result
            If Not (found.Characteristics(index).IsNotifiable Or found.Characteristics(index).IsIndicatable) Then Return E_NOT_SUPPORTED
            Subscribed.Add(Characteristic.Handle)
            Return 0
        End Function

        Public Function Unsubscribe(ByVal Characteristic As wclGattCharacteristic) As Integer
            Dim found As RemoteDevice = Nothing
            Dim index As Integer
            Dim result As Integer = Locate(Characteristic, found, index)
            If result <> 0 Then Return result
            Return If(Subscribed.Remove(Characteristic.Handle), 0, E_NOT_FOUND)
        End Function
    End Class
End Namespace
