''' <summary>
''' Warns that the PC will shut down and counts the seconds down; when the count ends it runs
''' Windows' shutdown command. Cancel closes the form and nothing is shut down.
''' </summary>
Public Class frmShutDownPC
    Private mintSecondsLeft As Integer = 15

    Private Sub frmShutDownPC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        subShowSecondsLeft()
    End Sub

    Private Sub TimerCountDown_Tick(sender As Object, e As EventArgs) Handles TimerCountDown.Tick
        mintSecondsLeft -= 1
        subShowSecondsLeft()

        If mintSecondsLeft = 0 Then
            TimerCountDown.Enabled = False
            Process.Start("shutdown.exe", "/s /t 0")
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        TimerCountDown.Enabled = False
        Me.Close()
    End Sub

    Private Sub subShowSecondsLeft()
        lblSecondsLeft.Text = "The Email was sent out. The PC will shut down in " & mintSecondsLeft & " seconds."
    End Sub
End Class
