' Adds a button to the mail reading window that finds the open message in the main window. The
' button switches the active explorer to the folder holding the message and starts a timer. On its
' tick, the timer selects the message there and returns focus to the reading window.
Imports Microsoft.Office.Tools.Ribbon
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class Ribbon_Inspector_MailRead

    Private Sub Ribbon_MailRead_Load(sender As Object, e As RibbonUIEventArgs) Handles MyBase.Load
        Group1.Visible = If(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_GoToEmailsFolderButton", True), True)
    End Sub

    Private Sub btnShowFolderOfThisEmail_Click(sender As Object, e As RibbonControlEventArgs) Handles btnShowFolderOfThisEmail.Click
        Dim oFolderCurrent As Outlook.Folder
        Dim oFolderOfThisEmail As Outlook.Folder


        With gappOutlook
            oFolderCurrent = .ActiveExplorer.CurrentFolder
            oFolderOfThisEmail = .ActiveInspector.CurrentItem.Parent

            ' If the explorer already shows that folder, it switches to the Inbox first, so the
            ' assignment below is a real folder change.
            If oFolderCurrent.FullFolderPath = oFolderOfThisEmail.FullFolderPath Then
                .ActiveExplorer.CurrentFolder = .Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
            End If
            .ActiveExplorer.Activate()
            .ActiveExplorer.CurrentFolder = oFolderOfThisEmail
        End With
        ' Selection is left to the timer tick, so it runs after the folder change has been
        ' handled.
        Timer_SelectThisEmail.Enabled = True
    End Sub

    Private Sub Timer_SelectThisEmail_Tick(sender As Object, e As EventArgs) Handles Timer_SelectThisEmail.Tick
        ' Disabled at once, so each click selects only once.
        Timer_SelectThisEmail.Enabled = False

        With gappOutlook
            .ActiveExplorer.ClearSelection()
            ' If the view cannot show the item, the selection stays cleared.
            If .ActiveExplorer.IsItemSelectableInView(.ActiveInspector.CurrentItem) Then
                .ActiveExplorer.AddToSelection(.ActiveInspector.CurrentItem)
            End If

            .ActiveInspector.Activate()
        End With
    End Sub

End Class
