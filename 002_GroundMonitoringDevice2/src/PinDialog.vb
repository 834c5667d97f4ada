''' <summary>
''' Prompts for a PIN and returns DialogResult.OK only for exactly six characters; pressing Enter
''' runs the same check.
''' </summary>
Public Class PinDialog

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        ' Only length is checked, so "12ab56" is accepted, while "12345" shows red error text.
        If txtPin.Text.Length = 6 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            Me.lblInfo.ForeColor = Color.Red
            Me.lblInfo.Text = My.Resources.PINWL & vbCrLf & My.Resources.PIN6
        End If

    End Sub

    Private Sub txtPin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPin.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Me.btnOk.PerformClick()
        End If

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing without setting DialogResult makes a modal caller see Cancel.
        Me.Close()
    End Sub

    Private Sub PinDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.lblInfo.Text = My.Resources.PINInsert & vbCrLf & My.Resources.PINNewOrWrong
        Me.btnClose.Text = My.Resources.Close

    End Sub
End Class
