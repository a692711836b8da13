Imports Microsoft.Win32
Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>Send with options from a compose window, and what the dialog remembers.</summary>
Public Class SendWithOptionsTests
    <Fact>
    Public Sub ADelayButtonSendsTheMailDeferredAndClosesTheComposeWindow()
        Using o As New Outlook()
            Dim mail = o.Compose()
            ' The handler is registered before the click, because Click blocks until the dialog it
            ' opens is done.
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f) f.btn10Min.PerformClick())
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            ' A delayed mail waits in the Outbox with a deferred delivery time instead of going to
            ' Sent Mail.
            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderOutbox), mail.Parent)
            ' Now is read after the send, so a 10-minute deferral falls between 9 and 10 minutes
            ' from the time of the check.
            Assert.InRange(mail.DeferredDeliveryTime, Now.AddMinutes(9), Now.AddMinutes(10))
            ' The delay button marks the mail with this category; in the POP3 test, Categories
            ' stays empty.
            Assert.Equal("Aid4Email virtual category", mail.Categories)
            Assert.Equal("", mail.UserProperties("ShutDownMachine").Value)
            ' After the mail goes, the compose window closes and no Inspector is left active.
            Assert.Null(o.App.ActiveInspector)
        End Using
    End Sub

    <Fact>
    Public Sub TheDialogClosedWithoutAChoiceLeavesTheDraftUnsent()
        Using o As New Outlook()
            Dim mail = o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f) f.Close())
            ' btn3 also opens the dialog; closing it without a choice must leave the draft where
            ' it was.
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn3)

            Assert.Null(mail.Parent)
            ' The draft stays in no folder and remains open in its compose window.
            Assert.Same(mail, o.App.ActiveInspector.CurrentItem)
        End Using
    End Sub

    <Fact>
    Public Sub OutlooksOwnSendGoesWithoutTheDialog()
        Using o As New Outlook()
            Dim mail = o.Compose()
            ' Outlook's own Send must not show the dialog; no handler is set, so a dialog would
            ' make Run time out after 20 s and fail.
            Outlook.Run(Sub() mail.Send())

            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderSentMail), mail.Parent)
        End Using
    End Sub

    <Fact>
    Public Sub TheComposeGroupsFollowEnableForInspector()
        ' With EnableFor_Inspector stored as False, all five compose groups are hidden.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Options, "EnableFor_Inspector", False))
            o.Compose()
            Dim ribbon = o.Ribbon(Of Ribbon_Inspector_MailCompose)()
            Assert.All({ribbon.Group1, ribbon.Group2, ribbon.Group3, ribbon.Group4, ribbon.Group5}, Sub(g) Assert.False(g.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub TheSaveCopyBoxOpensUncheckedOrWithItsLastValueAsStored()
        ' With this value stored, the first dialog is expected to open with the box unchecked.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Options, "SaveMessageCopy_DefaultValueStoredInRadioButtons", 2))
            o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.False(f.chkSaveCopy.Checked)
                                                         ' The dialog is closed without sending, yet the
                                                         ' second dialog shows both values; so closing alone
                                                         ' keeps the choice and the box state.
                                                         f.RadioButtonDefaultValue_RememberLastValue.Checked = True
                                                         f.chkSaveCopy.Checked = True
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.True(f.RadioButtonDefaultValue_RememberLastValue.Checked)
                                                         Assert.True(f.chkSaveCopy.Checked)
                                                         ' Unchecking and closing again means the third
                                                         ' dialog must open unchecked, so the last value is
                                                         ' remembered either way.
                                                         f.chkSaveCopy.Checked = False
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.False(f.chkSaveCopy.Checked)
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)
        End Using
    End Sub

    <Fact>
    Public Sub TheFocusGoesToTheStoredButtonOrToTheOneUsedLast()
        ' The stored button name makes that button get the focus when the dialog opens.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Options, "DelayButtons_WhichWillHaveFocusByDefault", "10 min"))
            o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         Assert.Same(f.btn10Min, f.ActiveControl)
                                                         f.cboDelayButtons_WhichWillHaveFocusByDefault.Text = "Remember last selection"
                                                         ' PerformClick does not move the focus, so the
                                                         ' button is focused first, as a real click would.
                                                         f.btn5Min.Focus()
                                                         f.btn5Min.PerformClick()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)

            ' The first mail was sent and its window closed, so a new compose window is opened for
            ' the second dialog.
            o.Compose()
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         ' Under Remember last selection, the button used
                                                         ' last gets the focus instead of the stored one.
                                                         Assert.Same(f.btn5Min, f.ActiveControl)
                                                         f.Close()
                                                     End Sub)
            o.Click(Of Ribbon_Inspector_MailCompose)(Function(r) r.btn1)
        End Using
    End Sub
End Class
