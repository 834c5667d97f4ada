''' <summary>
''' Loads the limit tooltips from resources, and passes itself to MainForm.WriteLimits when the
''' write button is clicked.
''' </summary>
Public Class Clamp
    Public BigBag As Boolean

    Private Sub Clamp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        spUpper.ToolTip = My.Resources.UpperLimit
        spLower.ToolTip = My.Resources.LowerLimit
    End Sub

    Private Sub btnWriteLimits_Click(sender As Object, e As EventArgs) Handles btnWriteLimits.Click
        ' The button stays disabled while the write runs, which blocks repeat clicks.
        btnWriteLimits.Enabled = False
        MainForm.WriteLimits(Me)
        btnWriteLimits.Enabled = True
    End Sub
End Class
