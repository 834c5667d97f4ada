Imports System.IO
Imports BT_DLL
Imports wclBluetooth

''' <summary>
''' BT_DLL's public calls through DLLMain, as a caller uses them, on a device file in a temp folder.
''' </summary>
Public Class BTDLLTests

    ''' <summary>Search dialog, connect, services and the characteristics of the first service.</summary>
    Private Function Connected() As DLLMain
        Dim dll As New DLLMain
        ' The driver's timer must be running before InitializeBL opens the search dialog;
        ' PickFirstDevice then searches, picks the first row and selects it, and disposing the
        ' driver stops the timer.
        Using New DialogDriver(AddressOf PickFirstDevice)
            dll.InitializeBL("GMD", "GROUND")
        End Using
        ' GetServices needs a live connection, and GetCharacteristics fills CharList only for the
        ' service it is given, here the first.
        Assert.True(dll.ConnectClient(dll.MainDevice))
        dll.GetServices()
        dll.GetCharacteristics(dll.ServiceList(0))
        Return dll
    End Function

    <Fact>
    Public Sub SearchDialogListsTheDevicesThatPassTheNameFilterAndPicksOne()
        NewDeviceFile()
        Dim rows As New List(Of String)
        Dim dll As New DLLMain
        ' Rows are read after the search and before the pick. A tick that still finds the dialog
        ' open adds them again, so the check compares distinct rows.
        Using New DialogDriver(Sub(form)
                                   If Not TypeOf form Is SearchTool Then Exit Sub
                                   CType(form.Controls("btnSearch"), Button).PerformClick()
                                   For Each item As ListViewItem In CType(form.Controls("lvDevices"), ListView).Items
                                       rows.Add(String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                                   Next
                                   PickFirstDevice(form)
                               End Sub)
            dll.InitializeBL("GMD", "GROUND")
        End Using
        ' One device passes the filter, shown as name, address and RSSI joined by bars.
        Assert.Equal({"GMD2 Ground Monitor|00A0C0FFEE01|-58"}, rows.Distinct)
        Assert.Equal("00A0C0FFEE01", dll.MainDevice.BTAddress)
        Assert.True(dll.MainDevice.SelectedDevice)
    End Sub

    <Fact>
    Public Sub DiscoverWithoutARadioTracesAnError()
        ' A missing device file means no radio, so Discover finishes the search with an error
        ' event of type 2.
        Environment.SetEnvironmentVariable("BT_DEVICE_FILE", Path.Combine(Path.GetTempPath(), "no-such-device-file.txt"))
        Dim dll As New DLLMain With {.Manager = New wclBluetoothManager}
        dll.Manager.Open()
        dll.Discover()
        Assert.True(dll.SearchFinalized)
        Assert.Equal("No one Bluetooth Radio found.", dll.EventList.Last.Param)
        Assert.Equal(2, dll.EventList.Last.EventType)
        Dim device As New Device With {.BTAddress = "00A0C0FFEE01"}
        ' Without a radio, GetRSSI gives the code "000000FF", and RefreshData stores the same code
        ' after "Error: 0x".
        Assert.Equal("000000FF", dll.GetRSSI(device))
        dll.RefreshData(device)
        Assert.Equal("Error: 0x000000FF", device.BTError)
    End Sub

    <Fact>
    Public Sub RefreshDataReReadsTheNameOrKeepsTheError()
        Dim file As String = NewDeviceFile()
        Dim dll As DLLMain = Connected()
        ' The rename in the file shows that RefreshData reads the name from the device again
        ' instead of keeping the name found by the search.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("GMD2 Ground Monitor", "GMD2 Renamed"))
        dll.RefreshData(dll.MainDevice)
        Assert.Equal("GMD2 Renamed", dll.MainDevice.BTName)
        ' This address is not in the device file, so RefreshData leaves an error and GetRSSI gives
        ' a code that starts with zeros.
        Dim unknown As New Device With {.BTAddress = "0000000000AA"}
        dll.RefreshData(unknown)
        Assert.StartsWith("Error: 0x", unknown.BTError)
        Assert.StartsWith("000", dll.GetRSSI(unknown).ToString)
    End Sub

    <Fact>
    Public Sub ConnectCheckStatusAndTheWaysToDisconnect()
        NewDeviceFile()
        Dim dll As DLLMain = Connected()
        Dim status As StatusObj = dll.CheckStatus
        Assert.True(status.statusCon)
        Assert.Equal("CONNECTED", status.statusText)
        ' The sample file's pairing kind is none, so GetPaired is 0; the pairing test expects a
        ' nonzero result.
        Assert.Equal(0, dll.GetPaired)

        ' A Nothing device fails the connect and is traced as CONNECT ERROR instead of throwing.
        Assert.False(dll.ConnectClient(Nothing))
        Assert.Equal("CONNECT ERROR", dll.EventList.Last.Event)

        ' DLLDisconnect also empties CharList, and the same device can then connect again.
        dll.DLLDisconnect()
        Assert.Equal("DISCONNECTED", dll.CheckStatus.statusText)
        Assert.Empty(dll.CharList)
        Assert.True(dll.ConnectClient(dll.MainDevice))
        Dim client As wclGattClient = dll.Client
        ' DLLForceDisconnect replaces Client with a new object, after which GetStatus reads 0;
        ' DLLClose then drops Manager.
        dll.DLLForceDisconnect()
        Assert.NotSame(client, dll.Client)
        Assert.Equal(0, dll.GetStatus)
        dll.DLLClose()
        Assert.Null(dll.Manager)
    End Sub

    <Fact>
    Public Sub ServicesAndCharacteristicsComeFromTheDevice()
        NewDeviceFile()
        Dim dll As DLLMain = Connected()
        Assert.Equal("FFF0", dll.ServiceList.Single.UUID)
        Assert.Equal({"FFF1", "FFF2", "FFF3"}, dll.CharList.Select(Function(c) c.UUIDString))
        Assert.True(dll.CharList(0).IsNotifiable And Not dll.CharList(0).IsWritable)
    End Sub

    <Fact>
    Public Sub ReadGivesTheStoredValueAndWriteDataChangesOnlyItsPlace()
        Dim file As String = NewDeviceFile()
        Dim dll As DLLMain = Connected()
        ' FFF1 holds the status frame, whose first four bytes are the AD words 300 (0x012C) and
        ' 280 (0x0118).
        Assert.Equal(New Byte() {1, 44, 1, 24}, dll.ReadCharteristic(dll.CharList(0)).Take(4))
        ' Writing {1, 2} at offset 4 of FFF2 returns 0 and changes only bytes 4 and 5. Offset 12
        ' plus 4 bytes would reach byte 16 of 14, so that write returns InternalError and the file
        ' keeps only the first write.
        Assert.Equal(0, dll.WriteData(Nothing, "FFF2", 4, {1, 2}))
        Assert.Equal(dll.InternalError, dll.WriteData(Nothing, "FFF2", 12, {1, 2, 3, 4})) ' past the end of its 14 bytes
        Assert.Contains("FFF2 read,write 0032009601020078001E00640033", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub ReadErrors()
        ' FFF3's value is removed from the file, so a later read of it gives Nothing.
        NewDeviceFile("FFF3 read,write 0000000000000000000000000000", "FFF3 read,write")
        Dim dll As DLLMain = Connected()
        Dim status As GATTCharacter = dll.CharList(0)
        Assert.Equal(dll.InternalError, dll.ReadCharteristic(Nothing)(0))
        Assert.Null(dll.ReadCharteristic(dll.CharList(2))) ' no data, without an error code

        ' Handle 99 matches no characteristic of the device, so the read fails and is traced.
        Dim unknown As New GATTCharacter With {.Character = New wclGattCharacteristic With {.Handle = 99}}
        Assert.Null(dll.ReadCharteristic(unknown))
        Assert.Equal("READ CHARACTER VALUE ERROR", dll.EventList.Last.Event)

        dll.DLLDisconnect()
        ' Once disconnected, a read gives 255 as its first byte and traces NOT CONNECTED.
        Assert.Equal(255, dll.ReadCharteristic(status)(0))
        Assert.Equal("NOT CONNECTED", dll.EventList.Last.Event)
    End Sub

    <Fact>
    Public Sub SubscribeOnlyToNotifiableCharacteristics()
        NewDeviceFile()
        Dim dll As DLLMain = Connected()
        ' Subscribing to FFF1, which notifies, traces its UUID. FFF2 cannot notify, so its event
        ' carries an error code instead.
        dll.Subscribe(dll.CharList(0))
        Assert.Equal("FFF1", dll.EventList.Last.Param)
        dll.Subscribe(dll.CharList(1))
        Assert.StartsWith("Error: 0x", dll.EventList.Last.Param)
        dll.UnSubscribe(dll.CharList(0))
        Assert.Equal({"UNSUBSCRIBE", "FFF1"}, {dll.EventList.Last.Event, dll.EventList.Last.Param})
    End Sub

    <Fact>
    Public Sub PairingRequestsAreAnsweredByTheHandlers()
        For Each kind As String() In {({"pin", "Pin request"}), ({"passkey", "Passkey request"}), ({"numeric", "Numeric comparison"})}
            ' Each pass swaps the pairing kind in the device line and connects a new DLLMain; the
            ' handler for that kind traces its request, and pairing ends nonzero.
            NewDeviceFile("-58 0 none", "-58 0 " & kind(0))
            Dim dll As DLLMain = Connected()
            Assert.Contains(dll.EventList, Function(e) e.Event = kind(1))
            Assert.NotEqual(0, dll.GetPaired)
        Next
    End Sub

    <Fact>
    Public Sub EventListIsClearedPast500AndShownLiveInTheViewer()
        Dim dll As New DLLMain
        ' After 502 traces, only the last one (address 502) is left, and ERROR_Line reports the
        ' full memory.
        For i As Integer = 1 To 502
            dll.TraceEvent(i, "E", "P", "V", 1)
        Next
        Assert.Equal(502, dll.EventList.Single.Address)
        Assert.Contains("FULL MEMORY!", dll.ERROR_Line)

        ' PreviewEvents opens the viewer on its own thread, so each check waits; a trace sent
        ' while the window opens must not fail.
        dll.PreviewEvents()
        Assert.True(WaitFor(Function()
                                dll.TraceEvent(0, "OPENING", "", "", 1) ' from this thread while the viewer's thread opens its window
                                Return dll.tool IsNot Nothing AndAlso dll.tool.Visible
                            End Function))
        dll.TraceEvent(0, "LIVE", "", "", 1)
        Assert.True(WaitFor(Function() dll.tool.Controls("txtEvents").Text.StartsWith(dll.ERROR_Line.Substring(0, 20)) And dll.tool.Controls("txtEvents").Text.Contains("LIVE")))
        dll.tool.Invoke(New MethodInvoker(AddressOf Application.DoEvents)) ' the viewer is idle, as when a user stops it
        ' StopPreviewEvents disposes the viewer, and a trace made afterwards must still succeed
        ' without the window.
        dll.StopPreviewEvents()
        Assert.True(WaitFor(Function() dll.tool.IsDisposed))
        dll.TraceEvent(0, "AFTER", "", "", 1)
    End Sub
End Class
