' Runs a desktop panel for a grounding monitor, reached either over a serial port or over
' Bluetooth LE as My.Settings.COMType picks. On serial, Message_output writes comma-separated,
' CRC-checked STX/ETX frames and spins the UI thread until COMPort_OnComm has assembled a reply
' and Obsluha_Buffer has checked it and set ReturnKey. On Bluetooth LE, a one-shot thread-pool
' timer reads the status and limits characteristics, and ParseDataBLERead and ParseDataBLEWrite
' turn the bytes into labels, lamps, spin edits and checkboxes for Clamp1, Clamp2 and BigBag. The
' watchdog timer is armed around each LE read or write and drops the link if it fires, and writes
' pause the refresh first and restart it after. Control updates from other threads go through
' OnUI.
Option Explicit On
Imports DevExpress.XtraEditors
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports DevExpress.Utils
Imports System.Runtime.InteropServices
Imports System.Text
Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Status characteristic (FFF1) and PIN characteristic (FFF3), found by UUID in ConnectBLE;
    ''' each keeps its earlier value if no characteristic with that UUID turns up.
    ''' </summary>
    Dim ReadChar As BT_DLL.GATTCharacter
    Dim WriteCharPass As BT_DLL.GATTCharacter

    ''' <summary>
    ''' The three panels placed in pcClamp1, pcClamp2 and pcBigBag; MainForm_Load creates them, so
    ''' they are Nothing before the form loads.
    ''' </summary>
    Public Clamp1 As Clamp
    Public Clamp2 As Clamp
    Public BigBag As Clamp

    ''' <summary>
    ''' Parser state of COMPort_OnComm, kept between calls so that one frame may come in over
    ''' several events: prenos is 1 inside STX...ETX, bufferString gathers the body, and
    ''' Zprava_prijata is set once ETX is seen.
    ''' </summary>
    Dim bufferString As String
    Dim prenos As Byte
    Dim Zprava_prijata As Boolean

    ''' <summary>
    ''' ParseDataBLERead condenses each state word it shows into 0, 1 or 2 here, as its Select Case
    ''' blocks set them.
    ''' </summary>
    Dim state_1 As Byte
    Dim state_2 As Byte

    ''' <summary>
    ''' Armed for WatchDogTime around each LE read or write and disarmed after; if the call blocks
    ''' longer, WatchDog_Elapsed runs on a pool thread.
    ''' </summary>
    Dim WatchDog As System.Threading.Timer

    ''' <summary>
    ''' Function key of the last reply whose CRC matched; Obsluha_Buffer sets it and Message_output
    ''' polls it.
    ''' </summary>
    Dim ReturnKey As String

    ''' <summary>
    ''' Counts SendPassword calls, cancelled dialogs included.
    ''' </summary>
    Public PasswordCounter As Integer

    ''' <summary>
    ''' Takes the argument of SendPassword; ParseDataBLERead clears it when the device accepts the
    ''' PIN over LE.
    ''' </summary>
    Public ServiceMode_Main As Boolean

    ''' <summary>
    ''' Text form of the last limits frame applied by ParseDataBLEWrite; when empty, the next frame
    ''' is applied whatever it holds.
    ''' </summary>
    Public BLEDataIn As String

    ''' <summary>
    ''' The last service bit seen from the device; ParseDataBLERead changes the service controls
    ''' only when the bit differs from this.
    ''' </summary>
    Public ServiceMode As Boolean
    ''' <summary>
    ''' The PIN last entered in the PIN dialog.
    ''' </summary>
    Public MasterPin As String

    ''' <summary>
    ''' SendPassword sets this after the LE PIN write; the next status read takes the service bit as
    ''' the PIN result and clears it.
    ''' </summary>
    Public CheckThePIN As Boolean

    Friend WithEvents COMPort As System.IO.Ports.SerialPort
    Friend WithEvents picRefresh As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblFW As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnEditSN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcServiceMode As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chcClamp1 As System.Windows.Forms.CheckBox
    Friend WithEvents chcClamp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chcBB As System.Windows.Forms.CheckBox
    Friend WithEvents lblDebug As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStatusPin As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' The Bluetooth LE link, and the 14-byte limits characteristic beside ReadChar and WriteCharPass.
    ''' </summary>
    Dim BLE As New BT_DLL.DLLMain
    Dim LimitsChar As BT_DLL.GATTCharacter
    ''' <summary>
    ''' ConnectBLE matches characteristics on these exact UUIDString values.
    ''' </summary>
    Const StatusUUID As String = "FFF1"
    Const LimitsUUID As String = "FFF2"
    Const PinUUID As String = "FFF3"

    ''' <summary>
    ''' Background refresh (one tick at a time, re-armed while RefreshOn) and the watchdog's time in ms.
    ''' </summary>
    Dim RefreshTimer As System.Threading.Timer
    ''' <summary>
    ''' PauseRefresh clears RefreshOn so that a tick already running does not re-arm itself; Blink
    ''' alternates the refresh lamp on each tick.
    ''' </summary>
    Dim RefreshOn As Boolean
    Dim Blink As Boolean
    Const WatchDogTime As Integer = 5000

    ''' <summary>
    ''' Mono raises no DataReceived: this timer reads the port while bytes wait.
    ''' </summary>
    Dim WithEvents PollTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    ''' <summary>
    ''' Taken from the thread that builds the form; cmbLanguage replaces it.
    ''' </summary>
    Dim Language As Globalization.CultureInfo = Thread.CurrentThread.CurrentUICulture

    ''' <summary>
    ''' Used with Me.Invoke so that Obsluha_Buffer runs on the UI thread.
    ''' </summary>
    Public Delegate Sub Delegate_Obsluha_Buffer()


    ''' <summary>
    ''' Puts a two-digit count of the message length plus 2 in front and wraps the fields in commas:
    ''' "Z,1234" (6 characters) gives "08,Z,1234,". The trailing comma is where
    ''' Calculate_CRC_output_message appends the CRC, and it matches what Obsluha_Buffer takes as
    ''' the end of the CRC-covered text.
    ''' </summary>
    Public Function Calculate_message_lenght(ByRef message As String) As String
        Dim message_lenght As String = ""

        Dim number As Short
        Dim lenght As Short

        number = Len(message) + 2
        lenght = 2

        message_lenght = Number_to_string(number, lenght) & "," & message & ","

        Return message_lenght
    End Function

    ''' <summary>
    ''' Left-pads with zeros to lenght digits. Str gives a leading space for non-negative numbers,
    ''' and the loop bound counts that space: for 5 and lenght 2, Str gives " 5", the loop runs 0 To
    ''' 0 and adds one zero, and taking the spaces out of "0 5" leaves "05". Numbers already long
    ''' enough, such as 12, get no padding.
    ''' </summary>
    Public Function Number_to_string(ByRef number As Short, ByRef lenght As Short) As String
        Dim stringnumber As String = ""

        If Len(Replace(Str(number), " ", "")) < lenght Then
            Dim loop_count As Short

            For loop_count = 0 To lenght - Len(Str(number))
                stringnumber = stringnumber & "0"
            Next
        End If
        stringnumber = stringnumber & Str(number)

        stringnumber = Replace(stringnumber, " ", "")
        Return stringnumber
    End Function

    ''' <summary>
    ''' Writes a framed message and holds the UI thread, pumping messages, until ReturnKey equals
    ''' FunctionType (case ignored) or is X, Y or Z. After about 100 waits of 10 ms it logs a
    ''' timeout and shows the error lamp; nothing reports the outcome to the caller.
    ''' </summary>
    Public Sub Message_output(outstring As String, FunctionType As String)


        Dim LoopCount As Integer


        My.Application.DoEvents()

        ' The key of an earlier reply must not end this wait. A failed write is reported, and no
        ' reply is waited for.
        ReturnKey = ""
        Try
            COMPort.Write(outstring)

            StatusText = "SEND: " & outstring
        Catch ex As Exception
            StatusText = ex.Message
            Exit Sub
        End Try

        LoopCount = 0

        Do Until ReturnKey.ToUpper = FunctionType.ToUpper
            ' DoEvents is what lets Obsluha_Buffer (through Me.Invoke, or PollTimer under Mono)
            ' set ReturnKey while this loop holds the UI thread.
            System.Windows.Forms.Application.DoEvents()
            LoopCount = LoopCount + 1
            Threading.Thread.Sleep(10)

            If LoopCount > 100 Then
                StatusText = "Timeout Error: " & FunctionType
                SetTimerImage(False, picRefresh, True)

                Exit Sub
            End If

            ' An X, Y or Z reply also ends the wait, even when a different key was expected.
            If ReturnKey = "X" Or ReturnKey = "Z" Or ReturnKey = "Y" Then Exit Do

        Loop
    End Sub

    ''' <summary>
    ''' Reads every waiting byte into the STX/ETX state machine. Bytes outside a frame are dropped,
    ''' and after ETX further bytes are ignored until the next STX. Runs on the serial port's event
    ''' thread, or on the UI thread when PollTimer calls it.
    ''' </summary>
    Private Sub COMPort_OnComm(eventSender As Object, eventArgs As EventArgs)


        Try
            Dim PomString As String
            Dim Obsluha As Delegate_Obsluha_Buffer

            Obsluha = New Delegate_Obsluha_Buffer(AddressOf Obsluha_Buffer)

            While COMPort.BytesToRead > 0


                PomString = Chr(COMPort.ReadChar)
                ' STX always restarts the frame, so a started or finished frame earlier in the
                ' same batch is replaced.
                If PomString = Chr(2) Then
                    prenos = 1
                    bufferString = ""
                    Zprava_prijata = False
                ElseIf prenos = 1 Then
                    If PomString = Chr(3) Then
                        prenos = 0
                        Zprava_prijata = True
                        ' ETX stays at the end of bufferString; Obsluha_Buffer trims it.
                        bufferString = bufferString & PomString
                    Else
                        If Zprava_prijata = False Then
                            bufferString = bufferString & PomString
                        End If
                    End If

                End If

            End While

            ' The handler runs only when the batch of bytes ended on a complete frame; Invoke
            ' returns once the UI thread has run Obsluha_Buffer.
            If Zprava_prijata = True Then Me.Invoke(Obsluha)

        Catch ex As Exception

            ' On a read error, both port buffers and the parser state are reset, so the next STX
            ' starts fresh.
            If COMPort.IsOpen = True Then

                COMPort.DiscardInBuffer()

                COMPort.DiscardOutBuffer()
                Zprava_prijata = False
                bufferString = ""
                prenos = 0

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Asks for a PIN and sends it. The result is True when the dialog returned OK, not when the
    ''' device accepted the PIN. Refresh is paused for the whole exchange, so no status read runs
    ''' between the write and the wait.
    ''' </summary>
    Public Function SendPassword(ServiceMode As Boolean) As Boolean
        PauseRefresh()

        ProgressChange(False, "")

        Using newdialog As New PinDialog()
            If newdialog.ShowDialog() = DialogResult.OK Then

                ServiceMode_Main = ServiceMode
                Dim TmpPIN As String = newdialog.txtPin.Text
                MasterPin = TmpPIN

                If My.Settings.COMType = False Then


                    ' Serial path: Obsluha_Buffer shows the device's Z reply.
                    Dim AcMessage As String = "Z," & TmpPIN


                    AcMessage = Calculate_message_lenght(AcMessage)
                    AcMessage = Calculate_CRC_output_message(AcMessage)

                    SetText(AcMessage.Trim, lblDebug)
                    Message_output(AcMessage, "Z")

                Else
                    ' LE path: the PIN goes as a big-endian 32-bit number in the first four of 14
                    ' bytes, and the rest stay zero. BitConverter gives the bytes in machine
                    ' order, little-endian on usual PCs, hence the reversal: 1234 (0x4D2) becomes
                    ' 00 00 04 D2.
                    Dim writebytes() As Byte = New Byte(14 - 1) {}

                    Dim pomscale As Byte() = BitConverter.GetBytes(CInt(TmpPIN))

                    writebytes(0) = pomscale(3)
                    writebytes(1) = pomscale(2)
                    writebytes(2) = pomscale(1)
                    writebytes(3) = pomscale(0)

                    ProgressChange(True, "...")
                    Dim res As Integer = WriteWithWatchDog(Me.WriteCharPass, writebytes)

                    StatusText = "WRITE =" & res.ToString

                    Thread.Sleep(500)
                    ' Once ContinueRefresh has run, the next status read treats the service bit as
                    ' the answer to this PIN.
                    CheckThePIN = True    ' Ok , send this
                    Thread.Sleep(1500)
                    ProgressChange(False, "")


                End If

                SendPassword = True

            Else
                SendPassword = False
            End If
        End Using


        ' Counted whether or not the dialog was confirmed.
        PasswordCounter += 1

        ContinueRefresh()


    End Function


    ''' <summary>
    ''' Decodes a status frame of at least 26 bytes, with all numbers as big-endian 16-bit words:
    ''' 0-5 are the AD values of Clamp1, Clamp2 and BigBag, 6-11 their states, 12-23 two firmware
    ''' triples and 24-25 the service word. A shorter frame throws, and RefreshBLE catches and logs
    ''' it. Runs on a pool thread, so each control change goes through the Set helpers.
    ''' </summary>
    Private Sub ParseDataBLERead(value() As Byte)
        Dim txt As String

        ' A pool thread has its own UI culture; setting it here makes the My.Resources texts below
        ' follow cmbLanguage.
        ChangeCultureInfo()

        txt = ""
        If value Is Nothing Then
            StatusText = "ERROR - no data!!!"
            Exit Sub
        End If
        ' A first byte of 255, BT_DLL's InternalError as a failed read gives it, marks a frame that is
        ' ignored entirely.
        If value(0) = BLE.InternalError Then Exit Sub

        For Each b As Byte In value
            txt &= " - " & b.ToString
        Next

        StatusText = txt

        Dim PomADClamp1 As Integer
        Dim PomADClamp2 As Integer
        Dim PomADBigbag As Integer
        ' For example, bytes 0x01 and 0x2C give 1 * 256 + 44 = 300.
        PomADClamp1 = value(1) + value(0) * 256
        PomADClamp2 = value(3) + value(2) * 256
        PomADBigbag = value(5) + value(4) * 256

        ' With BigBag enabled, only its AD value is shown; otherwise the two clamps' values are.
        If chcBB.Checked = True Then

            SetText(PomADBigbag, BigBag.lblAD)
        Else
            SetText(PomADClamp1, Clamp1.lblAD)
            SetText(PomADClamp2, Clamp2.lblAD)
        End If

        Dim state1 As Integer = value(7) + value(6) * 256
        Dim state2 As Integer = value(9) + value(8) * 256
        Dim state3 As Integer = value(11) + value(10) * 256

        ' The triple from bytes 18-23 is shown before the one from 12-17.
        Dim firmware As String = (value(19) + value(18) * 256).ToString & "." & (value(21) + value(20) * 256).ToString & "." & (value(23) + value(22) * 256).ToString & " - " & (value(13) + value(12) * 256).ToString & "." & (value(15) + value(14) * 256).ToString & "." & (value(17) + value(16) * 256).ToString

        ' Set only once: after "Firmware ..." is written, the label is longer than 5 characters
        ' and later frames leave it alone.
        If lblFW.Text.Length < 5 Then
            SetText("Firmware " & firmware, lblFW)
        End If
        ' The word is widened to Integer, so GetBytes gives four bytes and bit 0 of the BitArray
        ' is the lowest bit of byte 25; byte 25 = 1 means service mode is on.
        Dim ServiceBits As New System.Collections.BitArray(BitConverter.GetBytes(value(25) + value(24) * 256))

        If CheckThePIN = True Then
            ' Disarms the watchdog armed by RefreshBLE before a modal box, which waits for the
            ' user and could otherwise keep this read past WatchDogTime and drop the link.
            WatchDog.Change(Timeout.Infinite, Timeout.Infinite)
            Thread.Sleep(100)
            CheckThePIN = False
            If ServiceBits(0) = True Then
                StatusText = "Password OK"

                System.Windows.Forms.MessageBox.Show(My.Resources.PINOK, "PIN", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                ServiceMode_Main = False
                SetText("PIN OK", lblStatusPin)

            Else

                StatusText = "Password False"
                System.Windows.Forms.MessageBox.Show(My.Resources.PasswordWrong, "PIN", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                SetText("READ ONLY", lblStatusPin)

            End If

            ServiceMode = ServiceBits(0)
            SetVisible(ServiceBits(0), gcServiceMode)
            SetEnabled(ServiceBits(0), btnEditSN)
            SetEnabled(ServiceBits(0), Clamp1.btnWriteLimits)
            SetEnabled(ServiceBits(0), Clamp2.btnWriteLimits)
            SetEnabled(ServiceBits(0), BigBag.btnWriteLimits)
            SetEnabled(ServiceBits(0), Clamp2.spLower)
            SetEnabled(ServiceBits(0), Clamp2.spUpper)


        End If
        ' Outside a PIN check, a change of the service bit reported by the device is applied here;
        ' the PIN block above has already updated ServiceMode, so this does not run twice.
        If ServiceMode <> ServiceBits(0) Then
            ServiceMode = ServiceBits(0)
            SetVisible(ServiceBits(0), gcServiceMode)
            SetEnabled(ServiceBits(0), btnEditSN)
            SetEnabled(ServiceBits(0), Clamp1.btnWriteLimits)
            SetEnabled(ServiceBits(0), Clamp2.btnWriteLimits)
            SetEnabled(ServiceBits(0), BigBag.btnWriteLimits)
            SetEnabled(ServiceBits(0), Clamp2.spLower)
            SetEnabled(ServiceBits(0), Clamp2.spUpper)
        End If


        ' State codes: 0 and 4 mean not grounded and 1 grounded (red); 2 and 6 mean tanker
        ' connected and 5 tank earthed (green). Any other code leaves the panel as it was.
        If chcClamp1.Checked = True Then

            Select Case state1
                Case 0
                    SetText(My.Resources.NotGrounded, Clamp1.lblState)
                    SetPic(My.Resources.light_grey, Clamp1.picGreen)
                    SetPic(My.Resources.light_red, Clamp1.picRed)
                    state_1 = 0
                Case 1
                    SetText(My.Resources.Grounded, Clamp1.lblState)
                    SetPic(My.Resources.light_grey, Clamp1.picGreen)
                    SetPic(My.Resources.light_red, Clamp1.picRed)
                    state_1 = 2
                Case 2
                    SetText(My.Resources.TankerConnected, Clamp1.lblState)
                    SetPic(My.Resources.light_green, Clamp1.picGreen)
                    SetPic(My.Resources.light_grey, Clamp1.picRed)
                    state_1 = 1
                Case 4
                    SetText(My.Resources.NotGrounded, Clamp1.lblState)
                    SetPic(My.Resources.light_grey, Clamp1.picGreen)
                    SetPic(My.Resources.light_red, Clamp1.picRed)
                    state_1 = 0
                Case 5
                    SetText(My.Resources.TankEarthed, Clamp1.lblState)
                    SetPic(My.Resources.light_green, Clamp1.picGreen)
                    SetPic(My.Resources.light_grey, Clamp1.picRed)
                    state_1 = 2
                Case 6
                    SetText(My.Resources.TankerConnected, Clamp1.lblState)
                    SetPic(My.Resources.light_green, Clamp1.picGreen)
                    SetPic(My.Resources.light_grey, Clamp1.picRed)
                    state_1 = 1
            End Select

        End If
        If chcClamp2.Checked = True Then

            Select Case state2
                Case 0
                    SetText(My.Resources.NotGrounded, Clamp2.lblState)
                    SetPic(My.Resources.light_grey, Clamp2.picGreen)
                    SetPic(My.Resources.light_red, Clamp2.picRed)
                    state_2 = 0
                Case 1
                    SetText(My.Resources.Grounded, Clamp2.lblState)
                    SetPic(My.Resources.light_grey, Clamp2.picGreen)
                    SetPic(My.Resources.light_red, Clamp2.picRed)
                    state_2 = 2
                Case 2
                    SetText(My.Resources.TankerConnected, Clamp2.lblState)
                    SetPic(My.Resources.light_green, Clamp2.picGreen)
                    SetPic(My.Resources.light_grey, Clamp2.picRed)
                    state_2 = 1
                Case 4
                    SetText(My.Resources.NotGrounded, Clamp2.lblState)
                    SetPic(My.Resources.light_grey, Clamp2.picGreen)
                    SetPic(My.Resources.light_red, Clamp2.picRed)
                    state_2 = 0
                Case 5
                    SetText(My.Resources.TankEarthed, Clamp2.lblState)
                    SetPic(My.Resources.light_green, Clamp2.picGreen)
                    SetPic(My.Resources.light_grey, Clamp2.picRed)
                    state_2 = 2
                Case 6
                    SetText(My.Resources.TankerConnected, Clamp2.lblState)
                    SetPic(My.Resources.light_green, Clamp2.picGreen)
                    SetPic(My.Resources.light_grey, Clamp2.picRed)
                    state_2 = 1
            End Select

        End If
        If chcBB.Checked = True Then

            ' Code 3 is matched and, like an unknown code, changes nothing.
            Select Case state3
                Case 3

                Case 0
                    SetText(My.Resources.NotGrounded, BigBag.lblState)
                    SetPic(My.Resources.light_grey, BigBag.picGreen)
                    SetPic(My.Resources.light_red, BigBag.picRed)
                    state_1 = 0

                Case 1
                    SetText(My.Resources.Grounded, BigBag.lblState)
                    SetPic(My.Resources.light_grey, BigBag.picGreen)
                    SetPic(My.Resources.light_red, BigBag.picRed)
                    state_1 = 2

                Case 2
                    SetText(My.Resources.TankerConnected, BigBag.lblState)
                    SetPic(My.Resources.light_green, BigBag.picGreen)
                    SetPic(My.Resources.light_grey, BigBag.picRed)
                    state_1 = 1

                Case 4
                    SetText(My.Resources.NotGrounded, BigBag.lblState)
                    SetPic(My.Resources.light_grey, BigBag.picGreen)
                    SetPic(My.Resources.light_red, BigBag.picRed)
                    state_1 = 0

                Case 5
                    SetText(My.Resources.TankEarthed, BigBag.lblState)
                    SetPic(My.Resources.light_green, BigBag.picGreen)
                    SetPic(My.Resources.light_grey, BigBag.picRed)
                    state_1 = 2

                Case 6
                    SetText(My.Resources.TankerConnected, BigBag.lblState)
                    SetPic(My.Resources.light_green, BigBag.picGreen)
                    SetPic(My.Resources.light_grey, BigBag.picRed)
                    state_1 = 1


            End Select
        End If

    End Sub

    ''' <summary>
    ''' Applies a limits frame: bytes 0-11 are the lower and upper limits of Clamp1, Clamp2 and
    ''' BigBag as big-endian words, and byte 13 holds the config bits for Set_Up_Config. The frame
    ''' is compared as text with the last one applied, so unchanged device values don't overwrite
    ''' what the user is typing; btnReload and ConnectBLE clear BLEDataIn to force a reload.
    ''' </summary>
    Private Sub ParseDataBLEWrite(value() As Byte)
        Dim txt As String
        txt = ""
        If value Is Nothing Then
            StatusText = "ERROR - no data!!!"
            Exit Sub
        End If
        For Each b As Byte In value
            txt = txt & " - " & b.ToString
        Next

        If BLEDataIn <> txt Or BLEDataIn = "" Then
            SetSpinEdit(value(1) + value(0) * 256, Clamp1.spLower)
            SetSpinEdit(value(3) + value(2) * 256, Clamp1.spUpper)
            SetSpinEdit(value(5) + value(4) * 256, Clamp2.spLower)
            SetSpinEdit(value(7) + value(6) * 256, Clamp2.spUpper)
            SetSpinEdit(value(9) + value(8) * 256, BigBag.spLower)
            SetSpinEdit(value(11) + value(10) * 256, BigBag.spUpper)

            Set_Up_Config(value(13))

            BLEDataIn = txt

            StatusText = txt

        End If

    End Sub

    ''' <summary>
    ''' Both timers are created disarmed, so no refresh tick runs until ContinueRefresh arms it
    ''' after an LE connection.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clamp1 = New Clamp With {.Dock = DockStyle.Fill}
        Clamp2 = New Clamp With {.Dock = DockStyle.Fill}
        BigBag = New Clamp With {.Dock = DockStyle.Fill, .BigBag = True}
        pcClamp1.Controls.Add(Clamp1)
        pcClamp2.Controls.Add(Clamp2)
        pcBigBag.Controls.Add(BigBag)

        LoadPorts()
        cmbCOM.SelectedItem = My.Settings.COMPort
        tgBT.IsOn = My.Settings.COMType
        lblVersion.Text = My.Resources.Version & " " & My.Application.Info.Version.ToString
        gcServiceMode.Visible = False

        WatchDog = New System.Threading.Timer(AddressOf WatchDog_Elapsed, Nothing, Timeout.Infinite, Timeout.Infinite)
        RefreshTimer = New System.Threading.Timer(AddressOf RefreshBLE, Nothing, Timeout.Infinite, Timeout.Infinite)
    End Sub

    Private Sub LoadPorts()
        cmbCOM.Properties.Items.Clear()
        cmbCOM.Properties.Items.AddRange(SerialPort.GetPortNames())
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ProgressChange(True, My.Resources.LoadingPorts)
        LoadPorts()
        ProgressChange(False, "")
    End Sub

    Private Sub tgBT_Toggled(sender As Object, e As EventArgs) Handles tgBT.Toggled
        ' True = Bluetooth LE, False = serial port (Classic).
        My.Settings.COMType = tgBT.IsOn
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' In the order of the items: English, Čeština, Slovenčina, Deutsch.
        Language = New Globalization.CultureInfo({"en", "cs", "sk", "de"}(cmbLanguage.SelectedIndex))
        ChangeCultureInfo()
    End Sub

    ''' <summary>
    ''' Gives the running thread the UI culture picked in cmbLanguage, so My.Resources strings come in that language.
    ''' </summary>
    Public Sub ChangeCultureInfo()
        Thread.CurrentThread.CurrentUICulture = Language
    End Sub

    Private Sub btnServiceMode_Click(sender As Object, e As EventArgs) Handles btnServiceMode.Click
        SendPassword(True)
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        ' The next refresh then puts the device's limits back over typed values.
        BLEDataIn = ""
    End Sub

    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        If My.Settings.COMType = False Then
            ConnectClassic()
        Else
            ConnectBLE()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the serial link. The DataReceived handler is removed before Close and added only
    ''' after Open succeeds.
    ''' </summary>
    Private Sub ConnectClassic()
        If COMPort.IsOpen Then
            PollTimer.Stop()
            RemoveHandler COMPort.DataReceived, AddressOf COMPort_OnComm
            COMPort.Close()
            btnConnect.Text = My.Resources.Connect
            Exit Sub
        End If

        Try
            ' The typed port name is stored even when Open then fails.
            My.Settings.COMPort = cmbCOM.Text
            COMPort.PortName = My.Settings.COMPort
            COMPort.Open()
        Catch ex As Exception
            StatusText = ex.Message
            System.Windows.Forms.MessageBox.Show(My.Resources.FailedToConnect, My.Resources.Port, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End Try

        AddHandler COMPort.DataReceived, AddressOf COMPort_OnComm
        ' Type.GetType("Mono.Runtime") returns something only under Mono, so only there does
        ' PollTimer take over reading.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then PollTimer.Start()
        btnConnect.Text = My.Resources.Disconnect
    End Sub

    Private Sub PollTimer_Tick(sender As Object, e As EventArgs) Handles PollTimer.Tick
        If COMPort.IsOpen AndAlso COMPort.BytesToRead > 0 Then COMPort_OnComm(COMPort, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Toggles the LE link. On connecting, it calls InitializeBL with two fixed strings, walks
    ''' every service and its characteristics, and keeps those with the status, limits and PIN
    ''' UUIDs. It then clears BLEDataIn so the first refresh loads the limits.
    ''' </summary>
    Private Sub ConnectBLE()
        If BLE.CheckStatus.statusCon Then
            PauseRefresh()
            BLE.DLLDisconnect()
            ShowBLEStatus()
            btnConnect.Text = My.Resources.Connect
            Exit Sub
        End If

        BLE.InitializeBL("GMD", "GROUND")
        If Not BLE.ConnectClient(BLE.MainDevice) Then
            System.Windows.Forms.MessageBox.Show(My.Resources.FailedToConnect, "BLE", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If

        BLE.GetServices()
        For Each service As BT_DLL.GATTService In BLE.ServiceList
            BLE.GetCharacteristics(service)
            For Each character As BT_DLL.GATTCharacter In BLE.CharList
                Select Case character.UUIDString
                    Case StatusUUID
                        ReadChar = character
                    Case PinUUID
                        WriteCharPass = character
                    Case LimitsUUID
                        LimitsChar = character
                End Select
            Next
        Next

        ShowBLEStatus()
        btnConnect.Text = My.Resources.Disconnect
        BLEDataIn = ""
        ContinueRefresh()
    End Sub

    ''' <summary>
    ''' picBLE and lblStatusBLE follow CheckStatus; True while connected.
    ''' </summary>
    Private Function ShowBLEStatus() As Boolean
        Dim status As BT_DLL.StatusObj = BLE.CheckStatus()
        SetPic(status.pic, picBLE)
        SetText(status.statusText, lblStatusBLE)
        Return status.statusCon
    End Function

    ''' <summary>
    ''' One refresh tick on a pool thread. The timer is one-shot and re-armed only at the end, so a
    ''' tick doesn't start the next one before it ends. The watchdog covers both reads, and
    ''' re-arming needs the link still up and RefreshOn still set.
    ''' </summary>
    Private Sub RefreshBLE(ByVal state As Object)
        Blink = Not Blink
        SetTimerImage(Blink, picRefresh, False)

        WatchDog.Change(WatchDogTime, Timeout.Infinite)
        Try
            ParseDataBLERead(BLE.ReadCharteristic(ReadChar))
            ParseDataBLEWrite(BLE.ReadCharteristic(LimitsChar))
        Catch ex As Exception
            StatusText = ex.Message
        End Try
        WatchDog.Change(Timeout.Infinite, Timeout.Infinite)

        If ShowBLEStatus() And RefreshOn Then RefreshTimer.Change(My.Settings.TimerRefresh, Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' A tick already running finishes its reads but then sees RefreshOn False and does not re-arm.
    ''' </summary>
    Public Sub PauseRefresh()
        RefreshOn = False
        RefreshTimer.Change(Timeout.Infinite, Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Restarts the refresh, while Bluetooth LE is connected.
    ''' </summary>
    Public Sub ContinueRefresh()
        RefreshOn = BLE.CheckStatus.statusCon
        If RefreshOn Then RefreshTimer.Change(My.Settings.TimerRefresh, Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' A read or write that did not return in time: refresh stops and the link is dropped.
    ''' </summary>
    Private Sub WatchDog_Elapsed(ByVal state As Object)
        ' Runs on a pool thread, so every control change goes through the Set helpers.
        PauseRefresh()
        SetPic(My.Resources.light_R_ERR, picWatchDog)
        SetText("WATCHDOG", lblWD)
        StatusText = "WATCHDOG: no answer from the device"
        BLE.DLLForceDisconnect()
        ShowBLEStatus()
        SetText(My.Resources.Connect, btnConnect)
    End Sub

    ''' <summary>
    ''' Returns BLE.WriteCharteristic's result. The watchdog is disarmed only if the write returns;
    ''' if it throws, the watchdog stays armed and later drops the link.
    ''' </summary>
    Public Function WriteWithWatchDog(ByVal character As BT_DLL.GATTCharacter, ByVal bytes() As Byte) As Integer
        WatchDog.Change(WatchDogTime, Timeout.Infinite)
        WriteWithWatchDog = BLE.WriteCharteristic(character, bytes)
        WatchDog.Change(Timeout.Infinite, Timeout.Infinite)
    End Function

    ''' <summary>
    ''' Writes a clamp's lower and upper limits as big-endian words at its place in the limits
    ''' characteristic: Clamp1 bytes 0-3, Clamp2 4-7, BigBag 8-11.
    ''' </summary>
    Public Sub WriteLimits(ByVal clamp As Clamp)
        ' Equal or reversed limits are refused before anything is sent.
        If clamp.spLower.Value >= clamp.spUpper.Value Then
            System.Windows.Forms.MessageBox.Show(My.Resources.ErrorLimits, "Limits", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Any panel other than Clamp1 or Clamp2 goes to position 8.
        Dim position As Integer = If(clamp Is Clamp1, 0, If(clamp Is Clamp2, 4, 8))
        Dim lower As Integer = clamp.spLower.Value
        Dim upper As Integer = clamp.spUpper.Value
        ' For example, lower 300 and upper 1000 give bytes 1, 44, 3, 232.
        Dim bytes() As Byte = {CByte(lower \ 256), CByte(lower Mod 256), CByte(upper \ 256), CByte(upper Mod 256)}

        ' Refresh is paused so that no read runs during the write; res 0 is reported as success.
        PauseRefresh()
        WatchDog.Change(WatchDogTime, Timeout.Infinite)
        Dim res As Integer = BLE.WriteData(LimitsChar, LimitsUUID, position, bytes)
        WatchDog.Change(Timeout.Infinite, Timeout.Infinite)

        StatusText = My.Resources.WriteStatus & " " & res.ToString
        System.Windows.Forms.MessageBox.Show(If(res = 0, My.Resources.WriteOk, My.Resources.WriteStatus & " " & res.ToString), "Limits", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        ContinueRefresh()
    End Sub

    ''' <summary>
    ''' Bits 0-7: Flashing1, Relay1, Flashing2, Relay2, Clamp1, Clamp2, TC, BigBag.
    ''' </summary>
    Public Sub Set_Up_Config(ByVal config As Byte)
        ' For example, config 0x31 (bits 0, 4 and 5) checks Flashing1, Clamp1 and Clamp2 and
        ' clears the rest.
        Dim boxes() As CheckBox = {chcFlashing1, chcRelay1, chcFlashing2, chcRelay2, chcClamp1, chcClamp2, chcTC, chcBB}
        For i As Integer = 0 To 7
            Dim box As CheckBox = boxes(i)
            Dim bit As Boolean = (config And (1 << i)) <> 0
            ' box and bit are declared inside the loop, so each lambda captures its own pair
            ' rather than the last one.
            OnUI(box, Sub() box.Checked = bit)
        Next
    End Sub

    ''' <summary>
    ''' Appends the CRC of the message (four hex digits) and wraps it all in STX ... ETX.
    ''' </summary>
    Public Function Calculate_CRC_output_message(ByVal message As String) As String
        ' The CRC covers the whole message text, trailing comma included, which is how
        ' Obsluha_Buffer checks it.
        Return Chr(2) & message & Calculate_CRC(message).ToString("X4") & Chr(3)
    End Function

    ''' <summary>
    ''' CRC-16/CCITT (polynomial 0x1021, start 0xFFFF) of the message's characters.
    ''' </summary>
    Public Function Calculate_CRC(ByVal message As String) As Integer
        ' Each character's code goes into the high byte, then eight shifts follow, each XORing in
        ' the polynomial when the top bit was set. The mask keeps the result within 0-65535, so X4
        ' always gives exactly four uppercase hex digits; 0xA3, for example, gives "00A3".
        Dim crc As Integer = &HFFFF
        For Each c As Char In message
            crc = crc Xor (AscW(c) << 8)
            For i As Integer = 1 To 8
                crc = If((crc And &H8000) <> 0, (crc << 1) Xor &H1021, crc << 1) And &HFFFF
            Next
        Next
        Return crc
    End Function

    ''' <summary>
    ''' Handles the frame in bufferString ("LL,key,data,CRC" and ETX): a right CRC sets ReturnKey to the
    ''' function key; "Z" answers the PIN with 1 (right) or 0 (wrong).
    ''' </summary>
    Private Sub Obsluha_Buffer()
        ' Runs on the UI thread through Me.Invoke.
        Dim frame As String = bufferString.TrimEnd(Chr(3))
        Zprava_prijata = False
        StatusText = "RECEIVE: " & frame

        ' The CRC is the text after the last comma, and it must equal the CRC of everything up to
        ' and including that comma, written in uppercase hex. A frame without a comma, or with a
        ' mismatch, is logged and leaves ReturnKey as it was, so Message_output keeps waiting.
        Dim crcAt As Integer = frame.LastIndexOf(","c) + 1
        If crcAt = 0 OrElse frame.Substring(crcAt) <> Calculate_CRC(frame.Substring(0, crcAt)).ToString("X4") Then
            StatusText = "CRC Error: " & frame
            Exit Sub
        End If

        Dim fields() As String = frame.Split(","c)
        ReturnKey = fields(1)
        ' For key Z, a fields(2) of "1" means the PIN was accepted; any other value is shown as
        ' wrong.
        If ReturnKey = "Z" Then
            If fields(2) = "1" Then
                System.Windows.Forms.MessageBox.Show(My.Resources.PasswordCorrect, "PIN", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                SetText("PIN OK", lblStatusPin)
            Else
                System.Windows.Forms.MessageBox.Show(My.Resources.PasswordWrong, "PIN", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                SetText("READ ONLY", lblStatusPin)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a line to mmStatus.
    ''' </summary>
    Public WriteOnly Property StatusText As String
        Set(value As String)
            ' Callable from any thread; each value becomes one line.
            OnUI(mmStatus, Sub() mmStatus.AppendText(value & vbCrLf))
        End Set
    End Property

    ''' <summary>
    ''' Runs work on the thread of the control (Invoke when required).
    ''' </summary>
    Private Sub OnUI(ByVal control As Control, ByVal work As Action)
        ' Invoke blocks the caller until the UI thread has run the work, so calls from a pool
        ' thread take effect in the order they are made.
        If control.InvokeRequired Then
            control.Invoke(work)
        Else
            work()
        End If
    End Sub

    Public Sub SetText(ByVal text As String, ByVal control As Control)
        OnUI(control, Sub() control.Text = text)
    End Sub

    Public Sub SetPic(ByVal image As Image, ByVal pic As DevExpress.XtraEditors.PictureEdit)
        OnUI(pic, Sub() pic.EditValue = image)
    End Sub

    Public Sub SetVisible(ByVal visible As Boolean, ByVal control As Control)
        OnUI(control, Sub() control.Visible = visible)
    End Sub

    Public Sub SetEnabled(ByVal enabled As Boolean, ByVal control As Control)
        OnUI(control, Sub() control.Enabled = enabled)
    End Sub

    Public Sub SetSpinEdit(ByVal value As Decimal, ByVal spin As DevExpress.XtraEditors.SpinEdit)
        OnUI(spin, Sub() spin.Value = value)
    End Sub

    ''' <summary>
    ''' light_R_ERR on error, else light_R_ON or light_R_OFF.
    ''' </summary>
    Public Sub SetTimerImage(ByVal lightOn As Boolean, ByVal pic As DevExpress.XtraEditors.PictureEdit, ByVal isError As Boolean)
        SetPic(If(isError, My.Resources.light_R_ERR, If(lightOn, My.Resources.light_R_ON, My.Resources.light_R_OFF)), pic)
    End Sub

    ''' <summary>
    ''' Shows (wait cursor and the text in lblDebug) or clears a busy state.
    ''' </summary>
    Public Sub ProgressChange(ByVal busy As Boolean, ByVal text As String)
        ' Marshalled through the form itself, since UseWaitCursor belongs to it.
        OnUI(Me, Sub()
                     UseWaitCursor = busy
                     lblDebug.Text = text
                 End Sub)
    End Sub

End Class
