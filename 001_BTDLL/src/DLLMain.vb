Imports wclBluetooth
Imports wclCommunication
Imports System.Threading
Imports System.Text

Public Class DLLMain

    Public WithEvents Manager As wclBluetoothManager
    Public WithEvents Client As New wclGattClient
    ''' <summary>
    ''' Running text log with the newest entry first; TraceEvent prepends each line and restarts it
    ''' when EventList overflows.
    ''' </summary>
    Public ERROR_Line As String = ""
    ''' <summary>
    ''' Holds at most 501 entries: TraceEvent clears it once the count passes 500, then adds the new
    ''' event.
    ''' </summary>
    Public EventList As New List(Of BTEvent)
    ''' <summary>
    ''' Filled by Manager_OnDeviceFound, emptied when the library reports a search starting, and
    ''' pruned by the name filter when discovery completes.
    ''' </summary>
    Public DeviceList As New List(Of DeviceVisual)
    Public ServiceList As New List(Of GATTService)
    Public CharList As New List(Of GATTCharacter)
    Public DescriptorsList As New List(Of GATTDesciptor)


    ''' <summary>
    ''' Reset by Discover; set to True when discovery completes, cannot start or finds no available
    ''' radio.
    ''' </summary>
    Public SearchFinalized As Boolean = False
    Public BTRadio As wclBluetoothRadio
    Public MainDevice As Device
    ''' <summary>
    ''' When non-empty, discovered devices whose upper-cased name contains neither restriction are
    ''' dropped. String.Contains is case-sensitive, so these values are matched exactly as given.
    ''' </summary>
    Public DeviceNameRestriction1 As String = ""
    Public DeviceNameRestriction2 As String = ""
    ''' <summary>
    ''' Used in place of a library error code when there is no radio or read argument, or when the
    ''' read buffer is too short for WriteData.
    ''' </summary>
    Public InternalError As Byte = &HFF ' 255

    Public tool As EventViewer
    Public th As Thread

    ''' <summary>
    ''' Raw library arrays from the last read; GetServices and GetCharacteristics reset them before
    ''' reading.
    ''' </summary>
    Private FCharacteristics() As wclGattCharacteristic
    Private FDescriptors() As wclGattDescriptor
    Private FServices() As wclGattService

    ''' <summary>
    ''' Values passed as EventType to TraceEvent.
    ''' </summary>
    Private EventType_Unknown As Integer = 0
    Private EventType_Event As Integer = 1
    Private EventType_Error As Integer = 2


    Public statusText As String = ""
    Public statusCon As Boolean = False
    ''' <summary>
    ''' Starts at 100, outside the 0 to 4 that CheckStatus assigns, so the first poll refreshes the
    ''' fields unless Client.State's numeric value is itself 100.
    ''' </summary>
    Public statusInt As Integer = 100
    Public pic As Bitmap = My.Resources.BT_OFF


    ''' <summary>
    ''' Client and Manager are created only when absent, so this can run again after DLLClose has
    ''' set them to Nothing; the Manager is opened once, on creation.
    ''' </summary>
    Public Sub InitializeBL(ByVal DNR1 As String, ByVal DNR2 As String)
        DeviceNameRestriction1 = DNR1
        DeviceNameRestriction2 = DNR2

        ' Access the GATT Client.
        If Client Is Nothing Then
            Client = New wclBluetooth.wclGattClient
        End If

        ' Create a BT Manager 
        If Manager Is Nothing Then
            Manager = New wclBluetooth.wclBluetoothManager
            Manager.Open()
        End If
        ' Call A VIEW for search 
        Dim SearchWin As New SearchTool
        SearchWin.DLL = Me
        Using SearchWin
            SearchWin.ShowDialog()
            MainDevice = SearchWin.SelectedDevice
        End Using

    End Sub


    ''' <summary>
    ''' The viewer runs on its own thread, and Application.Run gives that thread its own message
    ''' loop.
    ''' </summary>
    Public Sub PreviewEvents()
        th = New Thread(AddressOf RunEventViewer)
        th.Start()
    End Sub

    Public Sub StopPreviewEvents()
        ' Any error from Abort, including th still being Nothing, is skipped by jumping to Exit01.
        On Error GoTo Exit01
        th.Abort()
Exit01:
    End Sub

    Public Sub RunEventViewer()
        tool = New EventViewer
        tool.DLL = Me
        Try
            Application.Run(tool)
        Finally
            Application.ExitThread() ' disposes the window: when StopPreviewEvents aborts this thread, Mono leaves it on screen
        End Try
    End Sub


    ''' <summary>
    ''' Stops the radio stored by the last GetRadio call; a non-zero result is logged, not thrown.
    ''' </summary>
    Public Sub TerminateRadio()

        If Not (BTRadio Is Nothing) Then
            Dim Error1 As Integer = BTRadio.Terminate
            If Error1 <> 0 Then
                TraceEvent(0, "TERMINATE RADIO ERROR", "Error terminating discovering: 0x" + Error1.ToString("X8"), "", EventType_Error)
            End If
        End If
    End Sub


    ''' <summary>
    ''' A connected client is disconnected first, then the first available radio starts a BLE-only
    ''' search. Results arrive through the Manager handlers below. SearchFinalized stays False until
    ''' Manager_OnDiscoveringCompleted or a start failure sets it.
    ''' </summary>
    Public Sub Discover()

        SearchFinalized = False
        If Client.State = wclClientState.csConnected Then
            Client.Disconnect()
        End If

        'Find the first available Bluetooth Radio.
        BTRadio = GetRadio()

        If Not (BTRadio Is Nothing) Then
            'Finding of available Bluetooth LE devices will be run for 10 seconds.
            Dim Error1 As Integer = BTRadio.Discover(10, wclBluetoothDiscoverKind.dkBle)
            ' On a start error the flag is set here instead of in Manager_OnDiscoveringCompleted.
            If Error1 <> 0 Then
                TraceEvent(0, "DISCOVER ERROR", "Error starting discovering: 0x" + Error1.ToString("X8"), "", EventType_Error)
                SearchFinalized = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the first radio, in Manager order, whose Available is True. With none, it logs an
    ''' error, sets SearchFinalized and returns Nothing.
    ''' </summary>
    Public Function GetRadio() As wclBluetoothRadio
        Dim I As Integer
        ' Check multiple radios
        For I = 0 To Manager.Count - 1
            If Manager.Item(I).Available Then
                GetRadio = Manager.Item(I)
                Exit Function
            End If
        Next I
        TraceEvent(0, "GET RADIO ERROR", "No one Bluetooth Radio found.", "", EventType_Error)
        SearchFinalized = True
        GetRadio = Nothing
    End Function

    ''' <summary>
    ''' Returns the RSSI as an SByte on success, otherwise the error code as eight hex digits; with
    ''' no radio, InternalError gives "000000FF". BTAddress is parsed in base 16, the X12 form
    ''' Manager_OnDeviceFound writes.
    ''' </summary>
    Public Function GetRSSI(ByVal Device As Device) As Object
        Dim Address As Int64 = Convert.ToInt64(Device.BTAddress, 16)
        ' Re-resolving the radio overwrites BTRadio, which RefreshData and TerminateRadio also
        ' use.
        BTRadio = GetRadio()
        Dim RSSI As SByte
        Dim Error1 As Integer = If(BTRadio Is Nothing, InternalError, BTRadio.GetRemoteRssi(Address, RSSI))
        If Error1 <> 0 Then
            GetRSSI = Error1.ToString("X8")
        Else
            GetRSSI = RSSI
        End If
    End Function


    ''' <summary>
    ''' Uses the radio already in BTRadio without calling GetRadio. On failure the name is left
    ''' unchanged and BTError gets the code, for example "Error: 0x000000FF" when BTRadio is
    ''' Nothing.
    ''' </summary>
    Public Sub RefreshData(ByVal device As Device)
        Dim Name As String = ""

        Dim Address As Int64 = Convert.ToInt64(device.BTAddress, 16)
        Dim Error1 As Integer = If(BTRadio Is Nothing, InternalError, BTRadio.GetRemoteName(Address, Name))

        If Error1 <> 0 Then
            device.BTError = "Error: 0x" + Error1.ToString("X8")
            Exit Sub
        Else
            device.BTName = Name
        End If

    End Sub

    ''' <summary>
    ''' Records one event in EventList and prepends a line to ERROR_Line, then raises NewTrace on
    ''' whichever thread called it.
    ''' </summary>
    Public Sub TraceEvent(ByVal Address As Int64, ByVal [Event] As String, ByVal Param As String, ByVal Value As String, ByVal EventType As Integer)

        Dim Event1 As New BTEvent
        Event1.TimeStamp = DateTime.Now
        Event1.Address = Address
        Event1.[Event] = [Event]
        Event1.Param = Param
        Event1.Value = Value
        Event1.EventType = EventType

        ' Example: with 501 events stored, the next call clears the list, restarts ERROR_Line with
        ' the FULL MEMORY marker, then adds its event, leaving one entry.
        If EventList.Count > 500 Then
            EventList.Clear()
            ERROR_Line = DateTime.Now.ToString("HH:mm:ss") + "-FULL MEMORY!" + vbCrLf + "---CLEAR---" + vbCrLf
        End If

        EventList.Add(Event1)

        ' The address prints as twelve hex digits, so events logged with address 0 show
        ' "000000000000".
        ERROR_Line = DateTime.Now.ToString("HH:mm:ss") + "-" + [Event] + "{" + Address.ToString("X12") + "}(" + Param + "):" + Value + vbCrLf + ERROR_Line

        RaiseEvent NewTrace()

    End Sub

    ''' <summary>
    ''' Listeners get no arguments; the new data is already in EventList and ERROR_Line.
    ''' </summary>
    Public Delegate Sub NewTraceEventHandler()
    Public Event NewTrace As NewTraceEventHandler

    ''' <summary>
    ''' Each found address is added to DeviceList at once, with an empty name and the address as
    ''' twelve hex digits. A failed type query still keeps the device and stores the code in
    ''' BTError. Names are looked up only when discovery completes.
    ''' </summary>
    Public Sub Manager_OnDeviceFound(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Int64) Handles Manager.OnDeviceFound

        Dim DevType As wclBluetoothDeviceType

        Dim Error1 As Integer = Radio.GetRemoteDeviceType(Address, DevType)

        Dim Device As New DeviceVisual
        Device.BTName = ""
        Device.BTAddress = Address.ToString("X12")

        DeviceList.Add(Device)

        Device.Radio = Radio
        If Error1 <> 0 Then
            Device.BTError = "Error: 0x" + Error1.ToString("X8")
        Else
            Device.DevType = DevType
        End If

        TraceEvent(Address, "Device found", Device.BTAddress, "", EventType_Event)

    End Sub
    ''' <summary>
    ''' Resolves each found device's name, then applies the name filter; with no devices it only
    ''' logs an error. SearchFinalized is set in both cases, before the final trace.
    ''' </summary>
    Public Sub Manager_OnDiscoveringCompleted(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal [Error] As Integer) Handles Manager.OnDiscoveringCompleted
        If DeviceList.Count = 0 Then
            TraceEvent(0, "DISCOVERY ERROR", "No BLE devices were found.", "", EventType_Error)
        Else

            ' Devices to drop are collected and removed after the indexed loop, because removing
            ' inside it would shift later indices and skip items.
            Dim DeviceThrashList As New List(Of DeviceVisual)
            Dim I As Integer

            For I = 0 To DeviceList.Count - 1
                Dim Device As DeviceVisual = DeviceList(I)

                ' hledám název ?
                Dim Address As Int64 = Convert.ToInt64(Device.BTAddress, 16)
                Dim Name As String = ""
                Dim Connected As Boolean = False
                Dim Error1 As Integer = Radio.GetRemoteName(Address, Name)
                Dim Error2 As Integer = Radio.GetRemoteConnectedStatus(Address, Connected)

                If Error1 <> 0 Then
                    Device.BTError = "Error: 0x" + Error1.ToString("X8")
                    TraceEvent(0, "BT NAME: ", Device.BTError, "", EventType_Event)
                Else
                    Device.BTName = Name
                    TraceEvent(0, "BT NAME: ", Name, "", EventType_Event)
                End If
                ' Example: restriction1 "ABC" and restriction2 empty. A device named "xabcz" is
                ' kept because "XABCZ" contains "ABC". A device whose name lookup failed keeps an
                ' empty Name and is dropped.
                If DeviceNameRestriction1 <> "" Then
                    Dim S As String = Name.ToUpper
                    If ((S.Contains(DeviceNameRestriction1)) Or (DeviceNameRestriction2 <> "" And S.Contains(DeviceNameRestriction2))) Then

                    Else
                        DeviceThrashList.Add(Device)
                    End If
                End If
            Next

            For Each S As DeviceVisual In DeviceThrashList
                DeviceList.Remove(S)
            Next

        End If
        SearchFinalized = True

        TraceEvent(0, "Discovering completed", "", "", EventType_Event)
    End Sub

    Public Sub Manager_OnDiscoveringStarted(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio) Handles Manager.OnDiscoveringStarted
        ' The previous search's devices are discarded when the library reports a new search
        ' starting, not when Discover is called.
        DeviceList.Clear()
        TraceEvent(0, "Discovering started", "", "", EventType_Event)
    End Sub

    ''' <summary>
    ''' Pairing prompts are answered without user input: numeric comparison is always confirmed, a
    ''' passkey request gets 123456 and a PIN request gets "0000", and each is logged.
    ''' </summary>
    Public Sub Manager_OnNumericComparison(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Int64, ByVal Number As UInteger, ByRef Confirm As Boolean) Handles Manager.OnNumericComparison
        Confirm = True
        TraceEvent(Address, "Numeric comparison", "Number", Number.ToString, EventType_Event)
    End Sub

    Public Sub Manager_OnPasskeyNotification(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Int64, ByVal Passkey As UInteger) Handles Manager.OnPasskeyNotification
        TraceEvent(Address, "Passkey notification", "Passkey", Passkey.ToString, EventType_Event)
    End Sub

    Public Sub Manager_OnPasskeyRequest(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Int64, ByRef Passkey As UInteger) Handles Manager.OnPasskeyRequest
        Passkey = 123456
        TraceEvent(Address, "Passkey request", "Passkey", Passkey.ToString, EventType_Event)
    End Sub

    Public Sub Manager_OnPinRequest(ByVal Sender As Object, ByVal Radio As wclBluetoothRadio, ByVal Address As Int64, ByRef Pin As String) Handles Manager.OnPinRequest
        Pin = "0000"
        TraceEvent(Address, "Pin request", "PIN", Pin, EventType_Event)
    End Sub

    ''' <summary>
    ''' Logs the Error the library reports for the connection; Sender is cast to wclGattClient to
    ''' read its address.
    ''' </summary>
    Public Sub Client_OnConnect(ByVal Sender As Object, ByVal [Error] As Integer) Handles Client.OnConnect
        TraceEvent(CType(Sender, wclBluetooth.wclGattClient).Address, "Connected", "Error", "0x" + [Error].ToString("X8"), EventType_Event)
    End Sub

    Public Sub Client_OnDisconnect(ByVal Sender As Object, ByVal Reason As Integer) Handles Client.OnDisconnect
        TraceEvent(CType(Sender, wclBluetooth.wclGattClient).Address, "Disconnected", "Reason", "0x" + Reason.ToString("X8"), EventType_Event)
    End Sub


    ''' <summary>
    ''' Returns False and logs when the device is Nothing or Connect returns non-zero. True reflects
    ''' only Connect's return code; Client_OnConnect separately logs the Error reported for the
    ''' connection.
    ''' </summary>
    Public Function ConnectClient(ByVal device As Device) As Boolean
        If device Is Nothing Then
            TraceEvent(0, "CONNECT ERROR", "Select device", "", EventType_Error)
            Return False
        End If

        ' The address is parsed back from the twelve-digit hex form, and Connect uses the radio
        ' stored on the device at discovery.
        Client.Address = Convert.ToInt64(device.BTAddress, 16)
        Dim [Error] As Integer = Client.Connect(device.Radio)
        If ([Error] <> 0) Then
            TraceEvent(Client.Address, "GATT ERROR", "Error: 0x" + [Error].ToString("X8"), "", EventType_Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each step has its own Try, so a failed disconnect still lets the radio be terminated, and a
    ''' Nothing device or radio ends quietly.
    ''' </summary>
    Public Sub CloseClient(ByVal device As Device)
        Try
            Client.Disconnect()
        Catch ex As Exception
        End Try
        Try
            device.Radio.Terminate()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Makes up to three ReadServices attempts, logging each failure. It returns 0 after any
    ''' success, otherwise the third failure's code.
    ''' </summary>
    Public Function TryServices() As Integer
        Dim Error1 As Integer = 0
        Dim c As Integer = 0
        Do
            Error1 = Client.ReadServices(wclGattOperationFlag.goNone, FServices)
            If (Error1 = 0) Then Exit Do
            TraceEvent(Client.Address, "SERVICE ERROR", "Error: 0x" + Error1.ToString("X8"), "", EventType_Error)
            c = c + 1
        Loop While (c < 3)
        Return Error1
    End Function

    Public Function GetServices() As Integer
        ServiceList.Clear()
        ' FServices is reset so that a read returning no array cannot leave the previous array to
        ' be listed again.
        FServices = Nothing

        Dim Error1 As Integer
        Error1 = TryServices()

        If FServices Is Nothing Then
            GetServices = Error1
            Exit Function
        End If

        For Each Service As wclGattService In FServices
            Dim sUUID As String
            ' Short UUIDs become four hex digits, for example 0x00AB gives "00AB"; long ones use
            ' the Guid text. UUID and UUIDString get the same string.
            If Service.Uuid.IsShortUuid Then
                sUUID = Service.Uuid.ShortUuid.ToString("X4")
            Else
                sUUID = Service.Uuid.LongUuid.ToString
            End If

            Dim GATTService1 As New GATTService
            GATTService1.UUID = sUUID
            GATTService1.UUIDString = sUUID
            GATTService1.Handle = Service.Handle.ToString("X4")
            GATTService1.Service = Service
            ServiceList.Add(GATTService1)

            TraceEvent(Client.Address, "GATT SERVICE ITEM", GATTService1.UUID, GATTService1.Handle, EventType_Event)

        Next

        GetServices = Error1
    End Function


    ''' <summary>
    ''' GattService is late-bound and must expose a Service member, as GATTService does. CharList is
    ''' cleared first and stays empty when the read fails.
    ''' </summary>
    Public Sub GetCharacteristics(ByVal GattService As Object)

        FCharacteristics = Nothing
        CharList.Clear()

        Dim Error1 As Integer = Client.ReadCharacteristics(GattService.Service, wclGattOperationFlag.goNone, FCharacteristics)

        If Error1 <> 0 Then
            TraceEvent(Client.Address, "CHARACTERISTICS ERROR", "Error: 0x" + Error1.ToString("X8"), "", EventType_Error)
            Exit Sub
        End If

        If Not (FCharacteristics Is Nothing) Then
            For Each Characteristic As wclGattCharacteristic In FCharacteristics
                Dim sUUID As String
                If Characteristic.Uuid.IsShortUuid Then
                    sUUID = Characteristic.Uuid.ShortUuid.ToString("X4")
                Else
                    sUUID = Characteristic.Uuid.LongUuid.ToString
                End If

                Dim GATTCharacter1 As New GATTCharacter
                GATTCharacter1.Character = Characteristic
                GATTCharacter1.Service = GattService.Service
                GATTCharacter1.IsBroadcastable = Characteristic.IsBroadcastable
                GATTCharacter1.IsReadable = Characteristic.IsReadable
                GATTCharacter1.IsWritable = Characteristic.IsWritable
                GATTCharacter1.IsWritableWithoutResponse = Characteristic.IsWritableWithoutResponse
                GATTCharacter1.IsSignedWritable = Characteristic.IsSignedWritable
                GATTCharacter1.IsNotifiable = Characteristic.IsNotifiable
                GATTCharacter1.IsIndicatable = Characteristic.IsIndicatable
                GATTCharacter1.HasExtendedProperties = Characteristic.HasExtendedProperties
                ' UUID keeps the library's own text, while UUIDString uses the short or long form
                ' built above.
                GATTCharacter1.UUID = Characteristic.Uuid.ToString
                GATTCharacter1.UUIDString = sUUID
                GATTCharacter1.ServiceHandle = Characteristic.ServiceHandle.ToString("X4")
                GATTCharacter1.Handle = Characteristic.Handle.ToString("X4")
                GATTCharacter1.ValueHandle = Characteristic.ValueHandle.ToString("X4")
                CharList.Add(GATTCharacter1)

                ' Handle is passed here as a number, so the logged value is decimal, unlike the X4
                ' text stored in Handle.
                TraceEvent(Client.Address, "GATT CHARACTER ITEM", sUUID, Characteristic.Handle, EventType_Event)

            Next

        End If

    End Sub


    ''' <summary>
    ''' Reads from the device, not from a cache. A Nothing argument, or a client that is not
    ''' connected before an attempt, returns an array built from InternalError instead of Nothing.
    ''' Otherwise the last read's data is returned, which may be Nothing.
    ''' </summary>
    Public Function ReadCharteristic(ByVal Character As Object) As Byte()
        Dim data() As Byte = Nothing

        Dim repeatCount As Integer = 0
        Dim Error1 As Integer


        If Character Is Nothing Then
            data = BitConverter.GetBytes(InternalError)
            Return data
        End If

        ' Both retry branches share repeatCount, so there are at most four reads: retries while
        ' repeatCount is 0, 1 or 2, then a fourth read whose result is final. A fourth read with
        ' Nothing data and code 0 returns Nothing without an error trace.
        Do
            If Client.State <> wclClientState.csConnected Then
                data = BitConverter.GetBytes(InternalError)
                TraceEvent(0, "NOT CONNECTED", "---", "", EventType_Error)
                Return data
            End If

            Error1 = Client.ReadCharacteristicValue(Character.Character, wclGattOperationFlag.goReadFromDevice, data, wclGattProtectionLevel.plNone)

            If (data Is Nothing) And (repeatCount <= 2) Then
                repeatCount = repeatCount + 1
                TraceEvent(0, "REPEAT 001", "REP:" + repeatCount.ToString, "", EventType_Error)
            Else

                If (Error1 = 0) Then Exit Do
                If repeatCount <= 2 Then
                    repeatCount = repeatCount + 1
                    TraceEvent(0, "REPEAT 002", "REP:" + repeatCount.ToString, "", EventType_Error)
                Else
                    TraceEvent(0, "READ CHARACTER VALUE ERROR", "Error: 0x" + Error1.ToString("X8"), "", EventType_Error)
                    Exit Do
                End If
            End If

        Loop

        Dim R As String = ""
        ' Bytes are logged in decimal and space-separated, for example {1, 255} gives " 1 255".
        If Error1 = 0 And data IsNot Nothing Then
            For Each s In data
                R = R + " " + s.ToString
            Next
            TraceEvent(Client.Address, "READ CHARACTER VALUE", "", R, EventType_Event)
        End If

        Return data
    End Function

    ''' <summary>
    ''' Character and value are late-bound, and value must be enumerable, normally a Byte array. The
    ''' write code is logged in decimal with the bytes, and it is returned unchanged.
    ''' </summary>
    Public Function WriteCharteristic(ByVal Character As Object, ByVal value As Object) As Integer

        Dim Error1 As Integer = Client.WriteCharacteristicValue(Character.Character, value, wclGattProtectionLevel.plNone)
        Dim R As String = ""
        For Each s In value
            R = R + " " + s.ToString
        Next
        TraceEvent(Client.Address, "WRITE CHARACTER VALUE", Error1.ToString, R, EventType_Event)

        Return Error1
    End Function

    ''' <summary>
    ''' Reads the current value, overwrites it with newvalue starting at position, and writes the
    ''' whole buffer back. When WriteChar is Nothing it is looked up in CharList by UUIDString, and
    ''' the last match wins. Returns the write code, or InternalError when no buffer was read or
    ''' newvalue does not fit.
    ''' </summary>
    Public Function WriteData(ByVal WriteChar As GATTCharacter, ByVal WriteCharString As String, ByVal position As Integer, ByVal newvalue() As Byte) As Object

        Dim data() As Byte

        If WriteChar Is Nothing Then
            For Each GATT1 As GATTCharacter In CharList
                If GATT1.UUIDString = WriteCharString Then
                    WriteChar = GATT1
                End If

            Next

        End If

        data = ReadCharteristic(WriteChar)
        ' Example: position 2 with 3 new bytes needs length 5. A 6-byte buffer gets indices 2 to 4
        ' replaced; with a 4-byte buffer, 5 > 4 and nothing is written.
        If data Is Nothing OrElse position + newvalue.Length > data.Length Then Return InternalError

        For I = 0 To newvalue.Length - 1
            data(position + I) = newvalue(I)
        Next

        Dim Error1 As Integer = WriteCharteristic(WriteChar, data)

        Return Error1
    End Function

    ''' <summary>
    ''' Subscribe and UnSubscribe log success with the characteristic's UUID and failure with the
    ''' code; neither returns the code.
    ''' </summary>
    Public Sub Subscribe(ByVal gatt As GATTCharacter)
        Dim Error1 As Integer = Client.Subscribe(gatt.Character)
        If Error1 <> 0 Then
            TraceEvent(Client.Address, "SUBSCRIBE", "Error: 0x" + Error1.ToString("X8"), "", EventType_Error)
        Else
            TraceEvent(Client.Address, "SUBSCRIBE", gatt.Character.Uuid.ToString, "", EventType_Event)
        End If
    End Sub

    Public Sub UnSubscribe(ByVal gatt As GATTCharacter)
        Dim Error1 As Integer = Client.Unsubscribe(gatt.Character)
        If Error1 <> 0 Then
            TraceEvent(Client.Address, "UNSUBSCRIBE", "Error: 0x" + Error1.ToString("X8"), "", EventType_Error)
        Else
            TraceEvent(Client.Address, "UNSUBSCRIBE", gatt.Character.Uuid.ToString, "", EventType_Event)
        End If
    End Sub


    ''' <summary>
    ''' Disconnects, releases the device radio through CloseClient, then drops Client and closes
    ''' Manager. Afterwards, methods using Client or Manager need InitializeBL to recreate them.
    ''' MainDevice may be Nothing, which CloseClient's Try blocks absorb.
    ''' </summary>
    Public Sub DLLClose()

        Try
            Client.Disconnect()
        Catch ex As Exception
        End Try
        ServiceList.Clear()
        CharList.Clear()

        CloseClient(MainDevice)

        Client = Nothing

        Manager.Close()
        Manager = Nothing

        ServiceList.Clear()
        CharList.Clear()
        FCharacteristics = Nothing
        FDescriptors = Nothing
        FServices = Nothing

    End Sub

    ''' <summary>
    ''' Unlike DLLClose, this keeps Client and Manager; only the connection and the cached service
    ''' and characteristic lists are dropped.
    ''' </summary>
    Public Sub DLLDisconnect()
        Try
            TraceEvent(Client.Address, "CLIENT DISCONNECT", "SW Request", "", EventType_Event)
            Dim Error1 As Integer = Client.Disconnect()
            If Error1 <> 0 Then
                TraceEvent(0, "DISCONNECT ERROR", "Error DISCONNECT: 0x" & Error1.ToString("X8"), "", EventType_Error)
            End If
        Catch ex As Exception
        End Try

        ServiceList.Clear()
        CharList.Clear()

    End Sub

    ''' <summary>
    ''' Replaces Client with a new instance. Because Client is declared WithEvents, the Handles
    ''' clauses attach to the new object. If Disconnect throws, Client is never set to Nothing and
    ''' the old instance is kept.
    ''' </summary>
    Public Sub DLLForceDisconnect()
        TraceEvent(Client.Address, "CLIENT FORCE DISCONNECT", "SW Request", "", EventType_Error)

        Try
            Client.Disconnect()
            Client = Nothing
        Catch ex As Exception
        End Try
        Try
            If Client Is Nothing Then Client = New wclGattClient
        Catch ex As Exception
        End Try
        ServiceList.Clear()
        CharList.Clear()
    End Sub

    ''' <summary>
    ''' Returns the numeric value of Client.State.
    ''' </summary>
    Public Function GetStatus() As Integer
        GetStatus = Client.State
    End Function
    ''' <summary>
    ''' Recomputes the cached status fields and logs a STATUS event only when statusInt differs from
    ''' the numeric client state, so repeated polls in one state log nothing. Returns a fresh
    ''' StatusObj, or Nothing when Client is Nothing.
    ''' </summary>
    Public Function CheckStatus() As StatusObj

        If Client IsNot Nothing Then
            'check status ---> DISCONN/CONN/DISCONNECTING atd.
            If statusInt <> Client.State Then
                Select Case Client.State
                    Case wclClientState.csDisconnected
                        pic = My.Resources.BT_OFF
                        statusCon = False
                        statusInt = 0
                        statusText = "DISCONNECTED"
                    Case wclClientState.csPreparing
                        pic = My.Resources.BT_LOAD
                        statusCon = False
                        statusInt = 1
                        statusText = "PREPARING"
                    Case wclClientState.csConnecting
                        pic = My.Resources.BT_LOAD
                        statusCon = False
                        statusInt = 2
                        statusText = "CONNECTING"
                    Case wclClientState.csConnected
                        pic = My.Resources.BT_ON
                        statusCon = True
                        statusInt = 3
                        statusText = "CONNECTED"
                    Case wclClientState.csDisconnecting
                        pic = My.Resources.BT_LOAD
                        statusCon = False
                        statusInt = 4
                        statusText = "DISCONNETING"
                    ' Unrecognised states reuse statusInt 0, the same number as disconnected.
                    Case Else
                        pic = My.Resources.BT_OFF
                        statusCon = False
                        statusInt = 0
                        statusText = "UNKNOWN"
                End Select

                'WRITE EVENT CONNECT DISCONNECT STATUS ETC. 
                Try
                    TraceEvent(Client.Address, "STATUS", statusText, "", EventType_Event)
                Catch ex As Exception

                End Try

            End If
        End If

        Dim ExportStatusObj As New StatusObj
        ExportStatusObj.pic = pic
        ExportStatusObj.statusCon = statusCon
        ExportStatusObj.statusInt = statusInt
        ExportStatusObj.statusText = statusText

        If Client IsNot Nothing Then
            CheckStatus = ExportStatusObj
        Else
            CheckStatus = Nothing
        End If


    End Function

    ''' <summary>
    ''' The Boolean converts to Integer by Visual Basic rules: True gives -1 and False gives 0.
    ''' </summary>
    Public Function GetPaired() As Integer
        Dim paired As Boolean

        Client.Radio.GetRemotePaired(Convert.ToInt64(MainDevice.BTAddress, 16), paired)

        GetPaired = paired
    End Function


End Class
