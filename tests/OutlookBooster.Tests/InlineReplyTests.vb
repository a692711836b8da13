Imports Microsoft.Win32
Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>Send with options for an inline reply in the Reading Pane.</summary>
Public Class InlineReplyTests
    ''' <summary>
    ''' The reply is started inline in the main window's Reading Pane, so no Inspector is opened for
    ''' it.
    ''' </summary>
    Private Shared Function StartReply(o As Outlook) As OP.MailItem
        Dim reply = o.App.Receive("Question").Reply()
        o.Explorer.StartInlineResponse(reply)
        Return reply
    End Function

    <Fact>
    Public Sub AChoiceSendsTheReplyOnceAfterOneDialog()
        Using o As New Outlook()
            Dim reply = StartReply(o)
            Dim dialogs = 0
            ' The counter shows whether the dialog appears again during the same send; a second
            ' prompt would make it 2.
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f)
                                                         dialogs += 1
                                                         f.btn5Min.PerformClick()
                                                     End Sub)
            ' Send itself brings up the dialog; Run returns only after the handler has clicked a
            ' button and the send has finished.
            Outlook.Run(Sub() reply.Send())

            Assert.Equal(1, dialogs)
            Assert.Equal({reply}, o.Folder(OP.OlDefaultFolders.olFolderOutbox).Items)
            ' Now is read after the send, so a 5-minute deferral falls between 4 and 5 minutes
            ' from the time of the check, since the check comes slightly later.
            Assert.InRange(reply.DeferredDeliveryTime, Now.AddMinutes(4), Now.AddMinutes(5))
        End Using
    End Sub

    <Fact>
    Public Sub NoChoiceCancelsTheSendAndTheNextSendAsksAgain()
        Using o As New Outlook()
            Dim reply = StartReply(o)
            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f) f.Close())
            Outlook.Run(Sub() reply.Send())
            ' Closing the dialog without a choice cancels the send, so the reply is in no folder
            ' and stays the open inline response.
            Assert.Null(reply.Parent)
            Assert.Same(reply, o.Explorer.ActiveInlineResponse)

            Outlook.WhenShown(Of frmSendWithOptions)(Sub(f) f.btn0Min.PerformClick())
            Outlook.Run(Sub() reply.Send())
            ' The 0-minute button sends at once, so the reply goes straight to Sent Mail and not
            ' to the Outbox.
            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderSentMail), reply.Parent)
        End Using
    End Sub

    <Fact>
    Public Sub BelowVersion15OrWithTheSettingOffTheReplyGoesWithoutTheDialog()
        ' No dialog handler is set, so if the dialog appeared below version 15, Run would close it
        ' after 20 s and fail the test.
        Using o As New Outlook(version:="14.0.0.7015")
            Dim reply = StartReply(o)
            Outlook.Run(Sub() reply.Send())
            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderSentMail), reply.Parent)
        End Using
        ' The setting is stored under the Options key before start; with it set to False, the
        ' inline reply must also go without the dialog.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Options, "EnableFor_ReadingPaneEditor", False))
            Dim reply = StartReply(o)
            Outlook.Run(Sub() reply.Send())
            Assert.Same(o.Folder(OP.OlDefaultFolders.olFolderSentMail), reply.Parent)
        End Using
    End Sub
End Class
