''' <summary>
''' Shows the event log of a DLLMain live (newest first); DLLMain.PreviewEvents runs it on its own thread.
''' </summary>
Public Class EventViewer
    Inherits Form

    Public DLL As DLLMain

    Friend txtEvents As New TextBox With {.Name = "txtEvents", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Events"
        ClientSize = New Size(560, 400)
        Controls.Add(txtEvents)
    End Sub

    Private Sub EventViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler DLL.NewTrace, AddressOf ShowEvents
        ShowEvents()
    End Sub

    Private Sub EventViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        RemoveHandler DLL.NewTrace, AddressOf ShowEvents
    End Sub

    Private Sub ShowEvents()
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf ShowEvents))
        Else
            txtEvents.Text = DLL.ERROR_Line
        End If
    End Sub
End Class
