Imports System.Threading

''' <summary>
''' Search dialog: Search runs Discover, waits for SearchFinalized and lists the devices found (name,
''' address, RSSI); the device picked with Select becomes SelectedDevice.
''' </summary>
Public Class SearchTool
    Inherits Form

    ''' <summary>
    ''' Must be set before either button is clicked, because both click handlers use it without
    ''' checking for Nothing.
    ''' </summary>
    Public DLL As DLLMain
    Public SelectedDevice As Device

    Friend WithEvents btnSearch As New Button With {.Name = "btnSearch", .Text = "Search", .Location = New Point(8, 8), .Size = New Size(90, 26)}
    Friend WithEvents btnSelect As New Button With {.Name = "btnSelect", .Text = "Select", .Location = New Point(262, 8), .Size = New Size(90, 26)}
    Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(358, 8), .Size = New Size(90, 26), .DialogResult = DialogResult.Cancel}
    Friend WithEvents lvDevices As New ListView With {.Name = "lvDevices", .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .Location = New Point(8, 42), .Size = New Size(440, 200)}

    Public Sub New()
        Text = "Search"
        ClientSize = New Size(456, 250)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        CancelButton = btnCancel
        lvDevices.Columns.Add("Name", 200)
        lvDevices.Columns.Add("Address", 140)
        lvDevices.Columns.Add("RSSI", 80)
        Controls.AddRange(New Control() {btnSearch, btnSelect, btnCancel, lvDevices})
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Disabled so that DoEvents in the wait loop below cannot run a second click and start a
        ' nested search.
        btnSearch.Enabled = False
        lvDevices.Items.Clear()
        DLL.Discover()
        ' Waits on the UI thread: DoEvents keeps the dialog responsive and Sleep(50) stops a busy
        ' spin, but if SearchFinalized never turns True this handler never returns.
        Do Until DLL.SearchFinalized
            Application.DoEvents()
            Thread.Sleep(50)
        Loop
        ' The typed loop variable casts each entry, so an entry that is not a DeviceVisual throws
        ' InvalidCastException.
        For Each device As DeviceVisual In DLL.DeviceList
            lvDevices.Items.Add(New ListViewItem(New String() {device.BTName, device.BTAddress, DLL.GetRSSI(device).ToString}))
        Next
        btnSearch.Enabled = True
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, lvDevices.ItemActivate
        If lvDevices.SelectedIndices.Count = 0 Then Exit Sub
        ' The selected row index is used as the DeviceList index, which holds only while
        ' DeviceList keeps the order and contents it had when the rows were added.
        SelectedDevice = DLL.DeviceList(lvDevices.SelectedIndices(0))
        SelectedDevice.SelectedDevice = True
        DialogResult = DialogResult.OK
    End Sub
End Class
