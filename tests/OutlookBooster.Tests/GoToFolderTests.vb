Imports Microsoft.Win32
Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>"Go to Email's folder" from a read window.</summary>
Public Class GoToFolderTests
    ''' <summary>
    ''' Receive puts the mail in the Inbox, and displaying it opens a read window, so that window's
    ''' Ribbon_Inspector_MailRead is loaded and can be clicked.
    ''' </summary>
    Private Shared Function OpenReceived(o As Outlook) As OP.MailItem
        Dim mail = o.App.Receive("Note")
        Outlook.Run(Sub() mail.Display())
        Return mail
    End Function

    <Fact>
    Public Sub TheMainWindowShowsTheMailsFolderAndSelectsTheMail()
        Using o As New Outlook()
            Dim mail = OpenReceived(o)
            ' Moving the main window to the Outbox means the click has to switch the folder back
            ' to the Inbox.
            o.Explorer.CurrentFolder = o.Folder(OP.OlDefaultFolders.olFolderOutbox)

            o.Click(Of Ribbon_Inspector_MailRead)(Function(r) r.btnShowFolderOfThisEmail)
            ' Sleeps and then pumps the message loop, so any timer the click started can tick
            ' before the checks.
            Outlook.Wait(800)

            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderInbox), o.Explorer.CurrentFolder)
            Assert.Equal({mail}, o.Explorer.Selection)
            ' The importance buttons follow the selection (see ImportanceTests), so they must be
            ' enabled once the mail is selected.
            Assert.All(o.Ribbon(Of Ribbon_Explorer).grpItemImportance.Items, Sub(b) Assert.True(b.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub WhenTheMainWindowAlreadyShowsTheFolderTheMailIsSelectedThere()
        Using o As New Outlook()
            Dim other = o.App.Receive("Other")
            Dim mail = OpenReceived(o)
            ' The Inbox is already shown but another mail is selected, so only the selection has
            ' to change.
            o.Explorer.Select({other})

            o.Click(Of Ribbon_Inspector_MailRead)(Function(r) r.btnShowFolderOfThisEmail)
            Outlook.Wait(800)

            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderInbox), o.Explorer.CurrentFolder)
            Assert.Equal({mail}, o.Explorer.Selection)
        End Using
    End Sub

    <Fact>
    Public Sub TheGroupFollowsShowGoToEmailsFolderButton()
        ' The False is stored before the add-in starts, so the read ribbon's group should already
        ' be hidden when the window opens.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Main, "Show_GoToEmailsFolderButton", False))
            OpenReceived(o)
            Assert.False(o.Ribbon(Of Ribbon_Inspector_MailRead).Group1.Visible)
        End Using
    End Sub
End Class
