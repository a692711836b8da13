Imports Microsoft.Win32
Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>The Settings and About dialogs of the Explorer ribbon.</summary>
Public Class SettingsAndAboutTests
    ''' <summary>
    ''' The stored callback writes two values that the start must keep. The form shows those two,
    ''' plus the start defaults for the inspector and importance boxes. Closing it has to write
    ''' every setting back and hide the importance group at once.
    ''' </summary>
    <Fact>
    Public Sub SettingsShowsTheStoredValuesAndItsCloseStoresThemAndHidesTheGroup()
        Using o As New Outlook(stored:=Sub()
                                           Registry.SetValue(Outlook.Options, "EnableFor_ReadingPaneEditor", True)
                                           Registry.SetValue(Outlook.Main, "Show_GoToEmailsFolderButton", False)
                                       End Sub)
            ' This handler is registered before the click so it is in place when the form appears.
            ' The asserts after the click rely on it having closed the form.
            Outlook.WhenShown(Of frmSettings)(Sub(f)
                                                  Assert.True(f.chk_SendWithOptions_EnableFor_Inspector.Checked)
                                                  Assert.True(f.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Checked)
                                                  ' With the default version the reading-pane option
                                                  ' is visible, in contrast with the version-14 test
                                                  ' below.
                                                  Assert.True(f.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Visible)
                                                  Assert.True(f.chkShow_ImportanceButtons.Checked)
                                                  Assert.False(f.chkShow_GoToEmailsFolderButton.Checked)
                                                  f.chkShow_ImportanceButtons.Checked = False
                                                  f.chk_SendWithOptions_EnableFor_Inspector.Checked = False
                                                  f.Close()
                                              End Sub)
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnSettings)

            ' Values come back as "True"/"False" strings because Registry.SetValue stores a
            ' Boolean as its ToString text.
            Assert.Equal("False", Registry.GetValue(Outlook.Main, "Show_ImportanceButtons", Nothing))
            Assert.Equal("False", Registry.GetValue(Outlook.Options, "EnableFor_Inspector", Nothing))
            ' The untouched box is written back as well, keeping its stored value.
            Assert.Equal("True", Registry.GetValue(Outlook.Options, "EnableFor_ReadingPaneEditor", Nothing))
            Assert.Equal("False", Registry.GetValue(Outlook.Main, "Show_GoToEmailsFolderButton", Nothing))
            ' Closing the form alone hides the group; nothing restarts the add-in.
            Assert.False(o.Ribbon(Of Ribbon_Explorer).grpItemImportance.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsHidesTheReadingPaneOptionBelowVersion15()
        ' A major version of 14 is below 15, so both the reading-pane checkbox and its picture
        ' must be hidden.
        Using o As New Outlook(version:="14.0.0.7015")
            Outlook.WhenShown(Of frmSettings)(Sub(f)
                                                  Assert.False(f.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Visible)
                                                  Assert.False(f.PictureBoxReadingPaneEditor.Visible)
                                                  f.Close()
                                              End Sub)
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnSettings)
        End Using
    End Sub

    <Fact>
    Public Sub TheAboutLinkMakesAMailToTheAuthorAndDisplaysIt()
        Using o As New Outlook()
            ' The contact link is clicked inside the handler, and its result is read only after
            ' the ribbon click returns.
            Outlook.WhenShown(Of frmAbout)(Sub(f) Outlook.ClickLink(f.lnkContact))
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnAbout)

            ' The mail is taken from the active inspector, so the link must both create and
            ' display it. The ribbon type confirms it is a compose window, not a read window.
            Dim mail As OP.MailItem = o.App.ActiveInspector.CurrentItem
            Assert.Equal("Torbera.Minolor@hotmail.com", mail.To)
            Assert.Equal("Aid4Email", mail.Subject)
            Assert.Equal("Microsoft.Outlook.Mail.Compose", o.App.ActiveInspector.RibbonType)
        End Using
    End Sub

    <Fact>
    Public Sub AboutClosedWithoutTheLinkMakesNoMail()
        Using o As New Outlook()
            ' Closing the form without the link must leave no inspector open.
            Outlook.WhenShown(Of frmAbout)(Sub(f) f.Close())
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnAbout)

            Assert.Null(o.App.ActiveInspector)
        End Using
    End Sub
End Class
