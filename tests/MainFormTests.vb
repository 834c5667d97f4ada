Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports GroundMonitoringDevice2

''' <summary>
''' What GroundMonitoringDevice2 does, through MainForm, shown under Xvfb: the default instance, which Clamp
''' reaches as MainForm. Dialogs are answered as a user would: the first device, the PIN in Pin.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' My.Forms returns the default instance and creates a new one once the last has been closed
    ''' and disposed, so each test instance that xUnit builds gets a fresh form.
    ''' </summary>
    Private ReadOnly Form As MainForm = GroundMonitoringDevice2.My.MyProject.Forms.MainForm
    ''' <summary>
    ''' The driver's timer ticks only while this thread pumps messages, as in WaitFor or a modal
    ''' dialog, and Answer then handles each open form.
    ''' </summary>
    Private ReadOnly Driver As New DialogDriver(AddressOf Answer)
    Private ReadOnly Processes As New List(Of Process)
    ''' <summary>
    ''' Answer reads Pin each time a PinDialog opens, so a test can change it between prompts.
    ''' </summary>
    Private Pin As String = "123456"
    Private CancelSearch As Boolean

    ''' <summary>Status: AD 300, 280, 150; states 2 (clamp 1), 1 (clamp 2), 5 (big bag); firmware 1.0.2 - 1.4.0.</summary>
    Private ReadOnly Frame() As Byte = {1, 44, 1, 24, 0, 150, 0, 2, 0, 1, 0, 5, 0, 1, 0, 4, 0, 0, 0, 1, 0, 0, 0, 2, 0, 0}
    ''' <summary>
    ''' socat links the program's end of the pty pair at this path; Dispose deletes the link if any
    ''' process was started.
    ''' </summary>
    Const Port As String = "/dev/ttyUSB7"
    ''' <summary>The end of the sample file's status value: the service word with bit 0 clear, or set.</summary>
    Const ServiceOff As String = "0000" & vbLf & "# limits"
    Const ServiceOn As String = "0001" & vbLf & "# limits"

    Public Sub New()
        ' Showing the form creates its handles and lays it out before any test clicks controls or
        ' checks bounds.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Refresh is paused and any serial link is closed first. Then 700 ms of pumping lets
        ' pending work and ticks finish before the driver stops and the form closes, and leftover
        ' socat and mono processes are killed.
        Form.PauseRefresh()
        If Form.COMPort.IsOpen Then Form.btnConnect.PerformClick()
        WaitFor(Function() False, 700)
        Driver.Dispose()
        Form.Close()
        For Each p As Process In Processes.Where(Function(running) Not running.HasExited)
            p.Kill()
        Next
        If Processes.Count > 0 Then IO.File.Delete(Port)
    End Sub

    ''' <summary>
    ''' CancelSearch changes only how the search dialog is answered; a PinDialog always gets the
    ''' current Pin and OK.
    ''' </summary>
    Private Sub Answer(ByVal dialog As Form)
        If CancelSearch And TypeOf dialog Is BT_DLL.SearchTool Then
            CType(dialog.Controls("btnCancel"), Button).PerformClick()
        Else
            PickFirstDevice(dialog)
        End If
        If TypeOf dialog Is PinDialog Then
            CType(dialog, PinDialog).txtPin.Text = Pin
            CType(dialog, PinDialog).btnOk.PerformClick()
        End If
    End Sub

    Private Sub ConnectBLE()
        ' The toggle chooses BLE. The wait covers both reads: the status frame for the clamp state
        ' and the limits for the lower limit of 50.
        Form.tgBT.IsOn = True
        Form.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() Form.Clamp1.lblState.Text = "Tanker connected" And Form.Clamp1.spLower.Value = 50))
    End Sub

    Private Sub Edit(ByVal file As String, ByVal text As String, ByVal replacement As String)
        ' Edits the device file in place, and a connected program sees the change on its next
        ' read.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace(text, replacement))
    End Sub

    <Fact>
    Public Sub StartShowsTheLayoutAndThreeClampPanels()
        ' Each clamp panel holds exactly one control, its own view, and the big bag view has its
        ' BigBag flag set.
        Assert.Same(Form.Clamp1, Form.pcClamp1.Controls.Cast(Of Control).Single)
        Assert.Same(Form.Clamp2, Form.pcClamp2.Controls.Cast(Of Control).Single)
        Assert.True(Form.BigBag.BigBag And Form.pcBigBag.Controls.Contains(Form.BigBag))
        Assert.Equal(New Rectangle(10, 115, 240, 210), Form.pcClamp1.Bounds)
        Assert.Equal("Lower limit", Form.Clamp1.lblLower.Text)
        Assert.Equal({"English", "Čeština", "Slovenčina", "Deutsch"}, Form.cmbLanguage.Properties.Items.Cast(Of String))
        Assert.Equal("Version " & GetType(MainForm).Assembly.GetName.Version.ToString, Form.lblVersion.Text)
        Assert.False(Form.gcServiceMode.Visible)
    End Sub

    <Fact>
    Public Sub ParseDataBLEReadShowsTheADValuesAndClampStates()
        ' Config 0x30 sets bits 4 and 5 (clamp 1 and clamp 2), so the big bag shows 0 and "---".
        ' Later, 0xB0 adds bit 7 (chcBB).
        Form.Set_Up_Config(&H30)
        Invoke(Form, "ParseDataBLERead", Frame)
        Assert.Equal({"300", "Tanker connected", "280", "Grounded", "0", "---"},
                     {Form.Clamp1.lblAD.Text, Form.Clamp1.lblState.Text, Form.Clamp2.lblAD.Text, Form.Clamp2.lblState.Text, Form.BigBag.lblAD.Text, Form.BigBag.lblState.Text})
        Assert.Equal("Firmware 1.0.2 - 1.4.0", Form.lblFW.Text)

        ' State 3 leaves clamp 1 as it was; with chcBB only the big bag's reading is shown.
        Dim next1() As Byte = CType(Frame.Clone, Byte())
        ' Byte 7 sets clamp 1's state word to 3, and byte 1 moves its AD from 300 to 301, yet both
        ' shown values stay as they were.
        next1(7) = 3
        next1(1) = 45
        Form.Set_Up_Config(&HB0)
        Invoke(Form, "ParseDataBLERead", next1)
        Assert.Equal({"300", "Tanker connected", "150", "Tank earthed"}, {Form.Clamp1.lblAD.Text, Form.Clamp1.lblState.Text, Form.BigBag.lblAD.Text, Form.BigBag.lblState.Text})
    End Sub

    <Fact>
    Public Sub ParseDataBLEWritePutsTheLimitsAndConfigurationOnScreen()
        ' There are six limit words, lower then upper for clamp 1, clamp 2 and the big bag, then
        ' the configuration word 0x0091. Its bits 0, 4 and 7 match the three boxes expected
        ' checked.
        Dim limits() As Byte = {0, 50, 0, 150, 0, 40, 0, 120, 0, 30, 0, 100, 0, &H91}
        Invoke(Form, "ParseDataBLEWrite", limits)
        Assert.Equal({50D, 150D, 40D, 120D, 30D, 100D}, {Form.Clamp1.spLower.Value, Form.Clamp1.spUpper.Value, Form.Clamp2.spLower.Value,
                     Form.Clamp2.spUpper.Value, Form.BigBag.spLower.Value, Form.BigBag.spUpper.Value})
        Assert.Equal({True, False, False, False, True, False, False, True}, {Form.chcFlashing1.Checked, Form.chcRelay1.Checked,
                     Form.chcFlashing2.Checked, Form.chcRelay2.Checked, Form.chcClamp1.Checked, Form.chcClamp2.Checked, Form.chcTC.Checked, Form.chcBB.Checked})

        ' A second parse of the same limits keeps the typed 70 rather than restoring the device's
        ' 50.
        Form.Clamp1.spLower.Value = 70
        Invoke(Form, "ParseDataBLEWrite", limits)
        Assert.Equal(70D, Form.Clamp1.spLower.Value)
    End Sub

    <Fact>
    Public Sub ThePinMessageIsFramedWithItsCRC()
        ' "123456789" is the standard CRC check string. The message is STX, the payload length
        ' plus two ("Z,123456" has 8 characters, giving "10"), the payload and a comma, the CRC of
        ' that text as four hex digits, then ETX.
        Assert.Equal(&H29B1, Form.Calculate_CRC("123456789"))
        Assert.Equal(Chr(2) & "10,Z,123456," & Form.Calculate_CRC("10,Z,123456,").ToString("X4") & Chr(3),
                     Form.Calculate_CRC_output_message(Form.Calculate_message_lenght("Z,123456")))
    End Sub

    <Fact>
    Public Sub ConnectOverBLEMonitorsLiveAndDisconnects()
        Dim file As String = NewDeviceFile()
        ConnectBLE()
        Assert.True(GroundMonitoringDevice2.My.Settings.COMType)
        Assert.Equal({"CONNECTED", "Disconnect"}, {Form.lblStatusBLE.Text, Form.btnConnect.Text})
        Assert.True(Form.chcClamp1.Checked And Form.chcClamp2.Checked And Not Form.chcBB.Checked)

        ' Changing 0x012C to 0x01F4 moves clamp 1's AD from 300 to 500 while the live refresh
        ' runs.
        Edit(file, "012C0118", "01F40118")
        Assert.True(WaitFor(Function() Form.Clamp1.lblAD.Text = "500"))

        Form.btnConnect.PerformClick()
        Assert.Equal({"DISCONNECTED", "Connect"}, {Form.lblStatusBLE.Text, Form.btnConnect.Text})
        ' After the disconnect, the change to 0x0064 (100) must not appear within 1.5 s.
        Edit(file, "01F40118", "00640118")
        Assert.False(WaitFor(Function() Form.Clamp1.lblAD.Text = "100", 1500))
    End Sub

    <Fact>
    Public Sub CancellingTheSearchShowsFailedToConnectAndLeavesTheProgramUsable()
        NewDeviceFile()
        ' Cancelling leaves a "Failed to connect." box, which the driver collects; a later connect
        ' must still work.
        CancelSearch = True
        Form.tgBT.IsOn = True
        Form.btnConnect.PerformClick()
        Assert.Contains("Failed to connect.", Driver.Messages)
        CancelSearch = False
        ConnectBLE()
    End Sub

    <Fact>
    Public Sub TheWatchdogStopsRefreshAndDropsTheLink()
        Dim file As String = NewDeviceFile()
        ConnectBLE()
        ' Reflection reaches the private WatchDog timer, and Change(0, Infinite) fires it once,
        ' immediately.
        CType(Field(Form, "WatchDog"), Threading.Timer).Change(0, Timeout.Infinite)
        Assert.True(WaitFor(Function() Form.lblWD.Text = "WATCHDOG" And Form.lblStatusBLE.Text = "DISCONNECTED"))
        Assert.Equal("Connect", Form.btnConnect.Text)
        Edit(file, "012C0118", "01F40118")
        ' The stopped refresh no longer reads the device, so the edit never reaches the screen.
        Assert.False(WaitFor(Function() Form.Clamp1.lblAD.Text = "500", 1500))
    End Sub

    <Fact>
    Public Sub ThePinIsWrittenAndTheServiceBitDecides()
        Dim file As String = NewDeviceFile()
        ConnectBLE()
        ' The PIN 123456 is written to FFF3 as 0x0001E240. The sample file's service bit is clear,
        ' so the answer is READ ONLY and editing stays disabled.
        Form.btnServiceMode.PerformClick()
        Assert.True(WaitFor(Function() Form.lblStatusPin.Text = "READ ONLY" And Driver.Messages.Contains("Wrong password")))
        Assert.Contains("FFF3 read,write 0001E240", IO.File.ReadAllText(file))
        Assert.False(Form.btnEditSN.Enabled Or Form.Clamp1.btnWriteLimits.Enabled)

        ' Setting bit 0 of the status value's last word turns the same request into PIN OK and
        ' enables service mode.
        Edit(file, ServiceOff, ServiceOn)
        Form.btnServiceMode.PerformClick()
        Assert.True(WaitFor(Function() Form.lblStatusPin.Text = "PIN OK" And Driver.Messages.Contains("PIN OK")))
        Assert.True(Form.btnEditSN.Enabled And Form.Clamp1.btnWriteLimits.Enabled And Form.gcServiceMode.Visible)
    End Sub

    <Fact>
    Public Sub WriteLimitsWritesTheClampsPlaceOrRefusesLowerNotBelowUpper()
        Dim file As String = NewDeviceFile(ServiceOff, ServiceOn)
        ConnectBLE()
        ' The service bit is set from the start, so the write buttons enable after connecting.
        Assert.True(WaitFor(Function() Form.Clamp2.btnWriteLimits.Enabled))
        Form.Clamp2.spLower.Value = 45
        Form.Clamp2.spUpper.Value = 130
        ' Clamp 2's limits are the third and fourth words of FFF2: 45 and 130 are written as 002D
        ' and 0082, and the other words are kept.
        Form.Clamp2.btnWriteLimits.PerformClick()
        Assert.Contains("Written successfully.", Driver.Messages)
        Assert.Contains("FFF2 read,write 00320096002D0082001E00640033", IO.File.ReadAllText(file))

        ' 130 is not below 130, so the write is refused and FFF2 stays as it was.
        Form.Clamp2.spLower.Value = 130
        Form.Clamp2.btnWriteLimits.PerformClick()
        Assert.Contains("The lower limit must be below the upper limit.", Driver.Messages)
        Assert.Contains("FFF2 read,write 00320096002D0082001E00640033", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub ReloadPutsTheDeviceLimitsBackOverTypedValues()
        NewDeviceFile()
        ConnectBLE()
        Form.Clamp1.spLower.Value = 70
        ' For 1.2 s the refresh leaves the typed 70 in place; Reload then puts back the device's
        ' 50.
        Assert.False(WaitFor(Function() Form.Clamp1.spLower.Value <> 70, 1200))
        Form.btnReload.PerformClick()
        Assert.True(WaitFor(Function() Form.Clamp1.spLower.Value = 50))
    End Sub

    <Fact>
    Public Sub TheLanguagePickedGivesTheClampStatesOnTheRefreshThread()
        Form.Set_Up_Config(&H10)
        For Each language As String() In {({"1", "Cisterna připojena"}), ({"0", "Tanker connected"})}
            Form.cmbLanguage.SelectedIndex = CInt(language(0))
            Dim parse As New Thread(Sub()
                                        ' The parse thread's UI culture is German, yet the text
                                        ' follows the combo: index 1 gives Czech and index 0 gives
                                        ' English.
                                        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de")
                                        Invoke(Form, "ParseDataBLERead", Frame)
                                    End Sub)
            parse.Start()
            Assert.True(WaitFor(Function() Not parse.IsAlive))
            Assert.Equal(language(1), Form.Clamp1.lblState.Text)
        Next
    End Sub

    ''' <summary>A pty pair from socat: the program's end at Port, the device's end returned.</summary>
    Private Function PtyPair() As String
        Dim device As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Both pty links must exist before the port list is refreshed.
        Processes.Add(Process.Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & device))
        Assert.True(WaitFor(Function() IO.File.Exists(device) And IO.File.Exists(Port)))
        ' Off selects the serial link. Refresh lists the ports, including the new link, and
        ' connecting saves the port in the settings.
        Form.tgBT.IsOn = False
        Form.btnRefresh.PerformClick()
        Form.cmbCOM.SelectedItem = Port
        Form.btnConnect.PerformClick()
        Assert.Equal({Port, "Disconnect"}, {GroundMonitoringDevice2.My.Settings.COMPort, Form.btnConnect.Text})
        Return device
    End Function

    <Fact>
    Public Sub ClassicPinIsAnsweredByTheSerialDevice()
        Form.tgBT.IsOn = False
        Form.cmbCOM.SelectedIndex = -1
        Form.btnConnect.PerformClick()
        Assert.Contains("Failed to connect.", Driver.Messages)
        Form.SendPassword(True) ' no reply has come yet, and none can

        Dim device As String = PtyPair()
        ' SerialDevice.exe runs under mono on the other pty end and accepts 123456.
        Processes.Add(Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SerialDevice.exe") & """ " & device & " 123456"))
        Form.SendPassword(True)
        Assert.True(WaitFor(Function() Form.lblStatusPin.Text = "PIN OK" And Driver.Messages.Contains("Password correct")))
        Pin = "654321"
        Form.SendPassword(True) ' waits for its own reply, not ended by the first one's key
        ' SendPassword returns only after its reply arrives, so these checks need no wait.
        Assert.True(Form.lblStatusPin.Text = "READ ONLY" And Driver.Messages.Contains("Wrong password"))
        Form.btnConnect.PerformClick()
        Assert.False(Form.COMPort.IsOpen)
    End Sub

    <Fact>
    Public Sub FramesRunFromSTXToETXAndABadCRCIsIgnored()
        Dim device As String = PtyPair()
        Using stream As New FileStream(device, FileMode.Open, FileAccess.Write)
            ' good is a valid frame for "Z,1". The leading noise and the half frame, cut off by
            ' good's STX, are dropped, and only good is received.
            Dim good As String = Form.Calculate_CRC_output_message("05,Z,1,")
            Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes("noise" & Chr(2) & "03,X,half" & good & "after")
            stream.Write(bytes, 0, bytes.Length)
            stream.Flush()
            Assert.True(WaitFor(Function() Form.lblStatusPin.Text = "PIN OK"))
            Assert.Contains("RECEIVE: " & good.Trim(Chr(2), Chr(3)) & vbCrLf, Form.mmStatus.Text)

            ' A frame whose CRC reads 0000 is logged as a CRC Error and leaves the PIN status
            ' unchanged.
            bytes = Text.Encoding.ASCII.GetBytes(Chr(2) & "05,Z,0,0000" & Chr(3))
            stream.Write(bytes, 0, bytes.Length)
            stream.Flush()
            Assert.True(WaitFor(Function() Form.mmStatus.Text.Contains("CRC Error: 05,Z,0,0000")))
            Assert.Equal("PIN OK", Form.lblStatusPin.Text)
        End Using
    End Sub
End Class
