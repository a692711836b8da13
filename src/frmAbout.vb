''' <summary>
''' Version information. The contact link only sets gblnCreateEmailToTorberaMinolor and closes the
''' form; btnAbout_Click makes the email afterwards.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & Me.GetType().Assembly.GetName().Version.ToString()
    End Sub

    Private Sub lnkContact_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkContact.LinkClicked
        gblnCreateEmailToTorberaMinolor = True
        Me.Close()
    End Sub
End Class
