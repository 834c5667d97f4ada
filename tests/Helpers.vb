Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a device file in a temp folder, a message pump, and a driver that answers the
''' dialogs the code under test opens.
''' </summary>
Module Helpers
    ''' <summary>
    ''' Copies the sample device file, with each (old, new) pair of texts replaced, into a new temp
    ''' folder and points the wclBluetooth stand-in at it.
    ''' </summary>
    Function NewDeviceFile(ParamArray replace() As String) As String
        Dim text As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device.txt"))
        For i As Integer = 0 To replace.Length - 1 Step 2
            text = text.Replace(replace(i), replace(i + 1))
        Next
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim name As String = Path.Combine(folder, "device.txt")
        File.WriteAllText(name, text)
        Environment.SetEnvironmentVariable("BT_DEVICE_FILE", name)
        Return name
    End Function

    ''' <summary>Pumps messages until the condition holds or the time (ms) is up.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal time As Integer = 10000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew
        Do Until condition() OrElse watch.ElapsedMilliseconds > time
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>As a user does in the search dialog: Search, pick the first device, Select.</summary>
    Sub PickFirstDevice(ByVal form As Form)
        If Not TypeOf form Is BT_DLL.SearchTool Then Exit Sub
        CType(form.Controls("btnSearch"), Button).PerformClick()
        Dim list As ListView = CType(form.Controls("lvDevices"), ListView)
        If list.Items.Count = 0 Then Exit Sub
        list.Items(0).Selected = True
        CType(form.Controls("btnSelect"), Button).PerformClick()
    End Sub

    Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function
End Module

''' <summary>
''' Every 100 ms, while the thread pumps, hands each open form to Answer; message boxes are closed and
''' their texts kept in Messages.
''' </summary>
Class DialogDriver
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answer As Action(Of Form)
    Private WithEvents Timer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Private Busy As Boolean

    Sub New(Optional ByVal answer As Action(Of Form) = Nothing)
        Me.Answer = answer
    End Sub

    Private Sub Tick() Handles Timer.Tick
        If Busy Then Exit Sub
        Busy = True
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
            If form.GetType.Name = "MessageBoxForm" Then
                SyncLock Messages
                    Messages.Add(CStr(Field(form, "msgbox_text")))
                End SyncLock
                form.Close()
            ElseIf Answer IsNot Nothing Then
                Answer(form)
            End If
        Next
        Busy = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
