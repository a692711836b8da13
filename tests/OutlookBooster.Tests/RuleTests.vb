Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>The folder for the saved copy (the send rule), and accounts that are not Exchange.</summary>
Public Class RuleTests
    ''' <summary>
    ''' WhenShown matches this against a form's Text, and the test compares it with the Text it
    ''' records.
    ''' </summary>
    Private Const Refused As String = "Copying into folder requires that the target folder is within Exchange mail account"

    ''' <summary>Clicks the dialog's folder link and picks the folder of that name.</summary>
    Private Shared Sub Pick(dialog As frmSendWithOptions, name As String)
        ' The handler is registered before the link is clicked, because WhenShown polls with a
        ' timer and only acts once the picker is visible; Single throws unless exactly one folder
        ' has the name.
        Outlook.WhenShown(Of OP.FolderPicker)(Sub(p)
                                                  p.Folders.SelectedItem = p.Folders.Items.Cast(Of OP.Folder)().Single(Function(f) f.Name = name)
                                                  p.OkButton.PerformClick()
                                              End Sub)
        ' Only the first link of the label is clicked.
        Outlook.ClickLink(dialog.ctlLinkToFolder)
    End Sub

    <Fact>
    Public Sub PickingAMailboxFolderSavesOneRuleThatTheDialogShowsWhenItOpens()
        Using o As New Outlook()
            ' A compose window is needed so that Ribbon_Inspector_MailCompose is loaded.
            o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Pick(f, "Projects")
                                                         ' Picking the same folder twice must still leave one
                                                         ' rule, as the count below checks.
                                                         Pick(f, "Projects")
                                                         Assert.Equal("Projects", f.ctlLinkToFolder.Text)
                                                         f.Close()
                                                     End Sub)
            ' The dialog handler only closes the dialog, so the rule is saved by the pick alone
            ' and no mail is sent.
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            Dim rules = o.App.Session.DefaultStore.GetRules()
            Assert.Equal(1, rules.Count)
            ' Outlook's Rules collection is indexed from 1, so rules(1) is the single rule.
            Dim rule = rules(1)
            Assert.Equal("Aid4Email rule: Save message copy", rule.Name)
            Assert.Equal(OP.OlRuleType.olRuleSend, rule.RuleType)
            Assert.True(rule.Enabled AndAlso rule.Conditions.AnyCategory.Enabled AndAlso rule.Conditions.OnLocalMachine.Enabled)
            Assert.True(rule.Actions.CopyToFolder.Enabled AndAlso rule.Actions.ClearCategories.Enabled)
            ' The copy goes to Projects in the store whose root is named Mailbox.
            Assert.Equal("\\Mailbox\Projects", rule.Actions.CopyToFolder.Folder.FolderPath)

            ' A fresh dialog reads the folder back from the saved rule, so the link shows Projects
            ' again.
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.Equal("Projects", f.ctlLinkToFolder.Text)
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)
        End Using
    End Sub

    <Fact>
    Public Sub AFolderOutsideExchangeIsRefusedAndTheRulesStay()
        Using o As New Outlook()
            o.Compose()
            Dim messages As New List(Of String)
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         ' This runs inside the dialog on the UI thread, so
                                                         ' WhenShown starts its polling timer directly; it
                                                         ' waits for a form with exactly the Refused title.
                                                         Outlook.WhenShown(Of Form)(Sub(m)
                                                                                        messages.Add(m.Text)
                                                                                        m.Close()
                                                                                    End Sub, Refused)
                                                         ' Archive lies outside the Exchange mailbox, so the
                                                         ' pick is refused with that message.
                                                         Pick(f, "Archive")
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            Assert.Equal({Refused}, messages)
            ' The refused pick saves no rule.
            Assert.Equal(0, o.App.Session.DefaultStore.GetRules().Count)
        End Using
    End Sub

    <Fact>
    Public Sub WithAPop3AccountTheControlsAreGreyAndTheMailGoesWithoutCopyOrShutdown()
        ' With a non-Exchange account, the controls for the copy and the shutdown are disabled.
        Using o As New Outlook(exchange:=False)
            Dim mail = o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.True(f.lblGreyedControlsAre.Visible)
                                                         Assert.All(New Control() {f.chkSaveCopy, f.ctlLinkToFolder, f.GroupBox_DefaultValue, f.chkTurnOffPC}, Sub(c) Assert.False(c.Enabled))
                                                         ' The disabled boxes are checked from code anyway;
                                                         ' the checks after the send show that these values
                                                         ' have no effect.
                                                         f.chkSaveCopy.Checked = True
                                                         f.chkTurnOffPC.Checked = True
                                                         f.btn0Min.PerformClick()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            ' The 0-minute button sends directly to Sent Mail.
            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderSentMail), mail.Parent)
            Assert.Equal("", mail.Categories)
            ' No category and an empty ShutDownMachine value show that neither the copy nor the
            ' shutdown was set up.
            Assert.Equal("", mail.UserProperties("ShutDownMachine").Value)
        End Using
    End Sub
End Class
