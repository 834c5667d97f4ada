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

    ' Not on Load: under Mono, Load comes before the form knows its thread, so InvokeRequired answers False on the others.
    Private Sub EventViewer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        AddHandler DLL.NewTrace, AddressOf ShowEvents
        ShowEvents()
    End Sub

    Private Sub EventViewer_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler DLL.NewTrace, AddressOf ShowEvents
    End Sub

    Private Sub ShowEvents()
        If InvokeRequired Then
            Try
                BeginInvoke(New MethodInvoker(AddressOf ShowEvents))
            Catch ex As InvalidOperationException ' a trace from another thread while the window is being disposed
            End Try
        Else
            txtEvents.Text = DLL.ERROR_Line
        End If
    End Sub
End Class
