''' <summary>
''' Lets the user toggle four add-in options whose values live under the current user's registry
''' key. Load reads each value into its checkbox and hides the Reading Pane option for older Outlook
''' versions. Closing the form writes every checkbox back and applies the importance-group
''' visibility at once.
''' </summary>
Public Class frmSettings
    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Computer.Registry
            ' A missing key or value returns Nothing, which leaves the box unchecked. Booleans
            ' saved on close come back as text such as "True", which converts to the checked
            ' state.
            Me.chk_SendWithOptions_EnableFor_Inspector.Checked = .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_Inspector", Nothing)
            Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Checked = .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_ReadingPaneEditor", Nothing)
            Me.chkShow_ImportanceButtons.Checked = .GetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_ImportanceButtons", Nothing)
            Me.chkShow_GoToEmailsFolderButton.Checked = .GetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_GoToEmailsFolderButton", Nothing)
        End With

        If Val(gappOutlook.Version) < 15 Then
            ' Reading Pane is introduced in Outlook 2013 and better
            Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Visible = False
            Me.PictureBoxReadingPaneEditor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Saving on Closed means every way of closing the form stores the current checkbox states.
    ''' </summary>
    Private Sub frmSettings_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        With My.Computer.Registry
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_Inspector", Me.chk_SendWithOptions_EnableFor_Inspector.Checked)
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_ReadingPaneEditor", Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Checked)
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_ImportanceButtons", Me.chkShow_ImportanceButtons.Checked)
            ' Of the four settings, only this one is pushed to the ribbon here; the others are
            ' just stored.
            gRibbonGroup_Importance.Visible = Me.chkShow_ImportanceButtons.Checked
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_GoToEmailsFolderButton", Me.chkShow_GoToEmailsFolderButton.Checked)
        End With
    End Sub

End Class
