Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class frmSendWithOptions
    ''' <summary>
    ''' Both Shown and LinkClicked find the rule by this exact name. A rule saved under any other
    ''' name is neither shown nor replaced.
    ''' </summary>
    Const mcstrRuleName = "Aid4Email rule: Save message copy"
    Dim mcolRules As Outlook.Rules
    Dim moRule As Outlook.Rule
    Dim mstrFolder As String

    Private Sub frmSendWithOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strDelayButtons_WhichWillHaveFocusByDefault As String
        Dim vntSaveMessageCopy_DefaultValue As Object
        Dim strDelayButtons_WhichWasUsedLastTime As String
        Dim blnFoundText As Boolean
        Dim objControl As Control

        vntSaveMessageCopy_DefaultValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_DefaultValueStoredInRadioButtons", Nothing)
        ' A missing registry value reads as Nothing and equals none of 1, 2 or 3, so the Else
        ' branch runs. That branch leaves chkSaveCopy at its designer default, which is checked.
        If vntSaveMessageCopy_DefaultValue = 1 Then
            RadioButtonDefaultValue_Checked.Checked = True
            chkSaveCopy.Checked = True
        ElseIf vntSaveMessageCopy_DefaultValue = 2 Then
            RadioButtonDefaultValue_Unchecked.Checked = True
            chkSaveCopy.Checked = False
        ElseIf vntSaveMessageCopy_DefaultValue = 3 Then
            RadioButtonDefaultValue_RememberLastValue.Checked = True
            ' The Closed handler writes this value from a Boolean. If it is missing, it reads as
            ' Nothing, which converts to False.
            chkSaveCopy.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_LastValue", Nothing)
        Else
            'no default value saved yet, use the recommended one
            RadioButtonDefaultValue_Checked.Checked = True
        End If

        strDelayButtons_WhichWillHaveFocusByDefault = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "DelayButtons_WhichWillHaveFocusByDefault", "")
        strDelayButtons_WhichWasUsedLastTime = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "DelayButtons_WhichWasUsedLastTime", "")
        ' The combo is a DropDownList, so text that matches no item, such as the empty first-run
        ' value, selects nothing.
        cboDelayButtons_WhichWillHaveFocusByDefault.Text = strDelayButtons_WhichWillHaveFocusByDefault

        blnFoundText = False
        ' The saved combo text is matched against button Text in Case Else. The combo items must
        ' stay spelled exactly like the button captions, or no button is found and the 2 min
        ' fallback applies.
        Select Case strDelayButtons_WhichWillHaveFocusByDefault
            Case "Remember last selection"
                For Each objControl In GroupBoxSendMessageWithDelayOf.Controls
                    ' The type test skips Label4 and the combo box, which share this group box
                    ' with the buttons.
                    If objControl.GetType = GetType(Button) Then
                        ' The last-used value is a control Name written by the Closed handler, so
                        ' it is compared with Name rather than Text.
                        If objControl.Name = strDelayButtons_WhichWasUsedLastTime Then
                            objControl.Select()
                            blnFoundText = True
                            Exit For
                        End If
                    End If
                Next

            Case ""
                'no option was saved, it's first time opening this form. Do nothing

            Case Else
                For Each objControl In GroupBoxSendMessageWithDelayOf.Controls
                    If objControl.GetType = GetType(Button) Then
                        If objControl.Text = strDelayButtons_WhichWillHaveFocusByDefault Then
                            objControl.Select()
                            blnFoundText = True
                            Exit For
                        End If
                    End If
                Next
        End Select

        'just in case the saved button value selected wasn't found for whatever reason
        If Not blnFoundText Then
            ' This keeps the combo consistent with the focused button, so the next close saves a
            ' text that Load can match.
            cboDelayButtons_WhichWillHaveFocusByDefault.Text = btn2Min.Text
            btn2Min.Select()
        End If

        'if checkbox for saving copy was not checked, disable the Folder link:
        ctlLinkToFolder.Enabled = chkSaveCopy.Checked

        ' The picker cannot go below the moment the form loaded. That minimum is not raised while
        ' the form stays open.
        ctlDateTimePicker.MinDate = Now()

        'Create object for tooltip
        Dim tp As New ToolTip
        'Set tooltip auto popup delay
        tp.AutoPopDelay = 5000
        'Set initial delay
        tp.InitialDelay = 500
        'Set reshow delay
        tp.ReshowDelay = 500
        'force Tooltip to appear even if Form is not active
        tp.ShowAlways = True
        'Set tooltip for check-box
        tp.SetToolTip(chkSaveCopy, "Determine if you want to save message's copy into folder specified below")
        'Set tooltip for LinkLabel
        tp.SetToolTip(ctlLinkToFolder, "Specify the folder for saving message's copy")
        'Set tooltip for group-box
        tp.SetToolTip(GroupBox_DefaultValue, "Setup the default value that the ""Save message's copy..."" check-box will have the next time this form opens")
        'Set tooltip for radio-button
        tp.SetToolTip(RadioButtonDefaultValue_Checked, "Next time this form opens the ""Save message's copy..."" check box will be checked by default")
        'Set tooltip for radio-button
        tp.SetToolTip(RadioButtonDefaultValue_Unchecked, "Next time this form opens the ""Save message's copy..."" check box will be unchecked by default")
        'Set tooltip for radio-button
        tp.SetToolTip(RadioButtonDefaultValue_RememberLastValue, "The ""Save message's copy..."" check box will remember its last value (checked x unchecked) and restore it the next time this form opens")
        'Set tooltip for "Send now" button
        tp.SetToolTip(btn0Min, "Send message now (without any delay)")
        'Set tooltip for "1 min" button
        tp.SetToolTip(btn1Min, "Send message after 1 minute")
        'Set tooltip for "2 min" button
        tp.SetToolTip(btn2Min, "Send message after 2 minutes")
        'Set tooltip for "5 min" button
        tp.SetToolTip(btn5Min, "Send message after 5 minutes")
        'Set tooltip for "10 min" button
        tp.SetToolTip(btn10Min, "Send message after 10 minutes")
        'Set tooltip for "20 min" button
        tp.SetToolTip(btn20Min, "Send message after 20 minutes")
        'Set tooltip for "30 min" button
        tp.SetToolTip(btn30Min, "Send message after 30 minutes")
        'Set tooltip for "1 hour" button
        tp.SetToolTip(btn1Hour, "Send message after 1 hour")
        'Set tooltip for "2 hours" button
        tp.SetToolTip(btn2Hours, "Send message after 2 hours")
        'Set tooltip for "4 hours" button
        tp.SetToolTip(btn4Hours, "Send message after 4 hours")
        'Set tooltip for "8 hours" button
        tp.SetToolTip(btn8Hours, "Send message after 8 hours")
        'Set tooltip for "12 hours" button
        tp.SetToolTip(btn12Hours, "Send message after 12 hours")
        'Set tooltip for "24 hours" button
        tp.SetToolTip(btn24Hours, "Send message after 24 hours")
        'Set tooltip for combobox which sets which button will have focus by default next time
        tp.SetToolTip(cboDelayButtons_WhichWillHaveFocusByDefault, "Setup which of the buttons above will defaultly have the focus next time you open this form." & vbCrLf & "'2 min' is preffered choice for most users.")
        'Set tooltip for DateTimePicker
        tp.SetToolTip(ctlDateTimePicker, "Use the time-picker to specify exact send out ti")
        'Set tooltip for "Send at exact time" button
        tp.SetToolTip(btnSendAtExactTime, "Send message at time specified in time-picker")
        'Set tooltip for check-box turning-off PC after message is sent
        tp.SetToolTip(chkTurnOffPC, "If you mark Email with this option, Aid4Email will automatically look for this Email in 'Sent' folder." & vbCrLf & "Once the Email is sent out and its copy moved to 'Sent' folder, the PC will automatically shut-down." & vbCrLf & "Make sure your Outlook is configured to save sent Emails in 'Sent' folder, else shut-down won't work.")
    End Sub

    Private Sub frmSendWithOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'is POP or IMAP account - then do not enable Rules functionality, just disable it 
        If goEmailWithOptions.SendUsingAccount.AccountType <> Outlook.OlAccountType.olExchange Then
            Call subNoExchangeAccess()
        Else
            'find in all Rules for Rule 'Aid4Email rule: Save message copy'
            If mstrFolder = "" Then
                Try
                    mcolRules = gappOutlook.Session.DefaultStore.GetRules
                    For Each moRule In mcolRules
                        If moRule.Name = mcstrRuleName Then
                            ' Only the last segment of the rule's target folder path is shown in
                            ' the link.
                            mstrFolder = funStripLastPartFromFolderPath(moRule.Actions.CopyToFolder.Folder.FolderPath)
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    subNoExchangeAccess()
                End Try
            End If

            If mstrFolder <> "" Then
                ctlLinkToFolder.Text = mstrFolder
            End If
        End If
    End Sub

    ''' <summary>
    ''' subSend checks Enabled as well as Checked on both check boxes. Disabling them here therefore
    ''' means no copy category and no shutdown flag, whatever their checked state.
    ''' </summary>
    Private Sub subNoExchangeAccess()
        lblGreyedControlsAre.Visible = True
        chkSaveCopy.Enabled = False
        ctlLinkToFolder.Enabled = False
        GroupBox_DefaultValue.Enabled = False
        chkTurnOffPC.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the dialog's choices when it closes, however it was closed. In arithmetic a VB True is
    ''' -1 and False is 0, so the radio-button sum is negative. For example, with Unchecked selected
    ''' it is 1*0 + 2*(-1) + 3*0 = -2, and Abs gives 2. Load reads this back as 1, 2 or 3.
    ''' </summary>
    Private Sub frmSendWithOptions_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        'Save settings in Windows Registry
        With My.Computer.Registry
            'Save the default value for save-message checkbox value:
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_DefaultValueStoredInRadioButtons", CByte(Math.Abs(1 * RadioButtonDefaultValue_Checked.Checked + 2 * RadioButtonDefaultValue_Unchecked.Checked + 3 * RadioButtonDefaultValue_RememberLastValue.Checked)))
            'Save this value as well:
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_LastValue", chkSaveCopy.Checked)
            'Save the value which button will defaultly be preselected next time:
            .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "DelayButtons_WhichWillHaveFocusByDefault", cboDelayButtons_WhichWillHaveFocusByDefault.Text)
            'Save the value which delay option was selected last time:
            Dim objControl As Control
            ' Only a focused delay button is recorded, and its Name is stored, not its Text. The
            ' clicked button still has focus here because subSend closes the form from its Click.
            ' If no delay button has focus, nothing is written and the previous value stays.
            For Each objControl In GroupBoxSendMessageWithDelayOf.Controls
                If objControl.GetType = GetType(Button) Then
                    If objControl.Focused Then
                        .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "DelayButtons_WhichWasUsedLastTime", objControl.Name)
                        Exit For
                    End If
                End If
            Next
        End With
    End Sub

    Private Sub chkSaveCopy_Click(sender As Object, e As EventArgs) Handles chkSaveCopy.Click
        ctlLinkToFolder.Enabled = chkSaveCopy.Checked
    End Sub

    Private Sub ctlLinkToFolder_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ctlLinkToFolder.LinkClicked
        Dim oFolderPicked As Outlook.Folder
        Dim strFolderPath As String
        Dim iCtr As Int16

        oFolderPicked = gappOutlook.Session.PickFolder

        'if user has not selected any folder in pop-up folder-picking window then do nothing
        If oFolderPicked Is Nothing Then
            Exit Sub
        End If

        '*****if target folder is in NON-Exchange account then Outlook will be unable to move Email to different type of account******
        If oFolderPicked.Store.ExchangeStoreType = Outlook.OlExchangeStoreType.olNotExchange Then
            MessageBox.Show("You specified folder within non-Exchange account " & oFolderPicked.Store.DisplayName & vbCrLf & vbCrLf & "Select a folder within Exchange mail account!", "Copying into folder requires that the target folder is within Exchange mail account", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            '***************
            'cycle through all of the rules, testing to see if this was the rule called mcstrRuleName
            'if found then delete & recreate, else create
            mcolRules = gappOutlook.Session.DefaultStore.GetRules
            ' Walks backwards so that removing an item does not shift the indexes still to be
            ' visited. Every rule with this name is removed, including duplicates.
            For iCtr = mcolRules.Count To 1 Step -1
                moRule = mcolRules.Item(iCtr)

                'if we find a rule already has this name, then remove it
                If moRule.Name = mcstrRuleName Then
                    mcolRules.Remove(moRule.Name)
                End If
            Next

            'Create a rule that will: apply to category 
            'Apply to category "" - if the category is "", then the rule will apply no matter 
            '							what category the mail item is
            'Apply rule only if message is on this machine - no idea, but this makes no difference to the other options
            'Then copy the message to a folder

            'note that this rule is created in the root folder
            moRule = mcolRules.Create(mcstrRuleName, Outlook.OlRuleType.olRuleSend)

            '***************
            'now add conditions
            moRule.Conditions.AnyCategory.Enabled = True
            ' subSend tags the message with a category only when a copy is wanted. The AnyCategory
            ' condition therefore makes this send rule fire only for tagged messages.
            moRule.Conditions.OnLocalMachine.Enabled = True

            '***************
            'now add actions
            moRule.Actions.CopyToFolder.Enabled = True
            moRule.Actions.CopyToFolder.Folder = oFolderPicked
            ' Clears that marker category as part of the rule's actions.
            moRule.Actions.ClearCategories.Enabled = True
            moRule.Enabled = True

            ' Rule changes are not kept until the collection is saved.
            mcolRules.Save()
            strFolderPath = moRule.Actions.CopyToFolder.Folder.FolderPath
            mstrFolder = funStripLastPartFromFolderPath(strFolderPath)
            ctlLinkToFolder.Text = mstrFolder
        End If
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash, for example "\\Mailbox\Inbox\Copies" gives
    ''' "Copies". A path with no backslash is returned whole.
    ''' </summary>
    Private Function funStripLastPartFromFolderPath(strFolderPath As String) As String
        Dim strSplit() As String
        strSplit = Split(strFolderPath, "\")
        'return only the last part of folder path to LinkLabel
        funStripLastPartFromFolderPath = strSplit(UBound(strSplit))
    End Function

    Private Sub btn0Min_Click(sender As Object, e As EventArgs) Handles btn0Min.Click
        Call subSend(Now())
    End Sub

    Private Sub btn1Min_Click(sender As Object, e As EventArgs) Handles btn1Min.Click
        ' For example, clicking at 14:58 defers delivery to 15:00.
        Call subSend(DateAdd(DateInterval.Minute, 1, Now))
    End Sub

    Private Sub btn2Min_Click(sender As Object, e As EventArgs) Handles btn2Min.Click
        Call subSend(DateAdd(DateInterval.Minute, 2, Now))
    End Sub

    Private Sub btn5Min_Click(sender As Object, e As EventArgs) Handles btn5Min.Click
        Call subSend(DateAdd(DateInterval.Minute, 5, Now))
    End Sub

    Private Sub btn10Min_Click(sender As Object, e As EventArgs) Handles btn10Min.Click
        Call subSend(DateAdd(DateInterval.Minute, 10, Now))
    End Sub

    Private Sub btn20Min_Click(sender As Object, e As EventArgs) Handles btn20Min.Click
        Call subSend(DateAdd(DateInterval.Minute, 20, Now))
    End Sub

    Private Sub btn30Min_Click(sender As Object, e As EventArgs) Handles btn30Min.Click
        Call subSend(DateAdd(DateInterval.Minute, 30, Now))
    End Sub

    Private Sub btn1Hour_Click(sender As Object, e As EventArgs) Handles btn1Hour.Click
        Call subSend(DateAdd(DateInterval.Hour, 1, Now))
    End Sub

    Private Sub btn2Hours_Click(sender As Object, e As EventArgs) Handles btn2Hours.Click
        Call subSend(DateAdd(DateInterval.Hour, 2, Now))
    End Sub

    Private Sub btn4Hours_Click(sender As Object, e As EventArgs) Handles btn4Hours.Click
        Call subSend(DateAdd(DateInterval.Hour, 4, Now))
    End Sub

    Private Sub btn8Hours_Click(sender As Object, e As EventArgs) Handles btn8Hours.Click
        Call subSend(DateAdd(DateInterval.Hour, 8, Now))
    End Sub

    Private Sub btn12Hours_Click(sender As Object, e As EventArgs) Handles btn12Hours.Click
        Call subSend(DateAdd(DateInterval.Hour, 12, Now))
    End Sub

    Private Sub btn24Hours_Click(sender As Object, e As EventArgs) Handles btn24Hours.Click
        Call subSend(DateAdd(DateInterval.Hour, 24, Now))
    End Sub

    Private Sub btnSendAtExactTime_Click(sender As Object, e As EventArgs) Handles btnSendAtExactTime.Click
        Call subSend(ctlDateTimePicker.Value)
    End Sub

    Private Sub subSend(datDate As Date)
        'Set the delivery date and time
        goEmailWithOptions.DeferredDeliveryTime = datDate

        'Mark Email to be copied to "Sent" folder
        If chkSaveCopy.Enabled And chkSaveCopy.Checked = True Then
            goEmailWithOptions.Categories = "Aid4Email virtual category"
        Else
            goEmailWithOptions.Categories = ""
        End If

        'Set the property for turning-off the computer after Email is sent out and copied to 'Sent' folder
        Dim up As Outlook.UserProperties
        Dim upItem As Outlook.UserProperty

        up = goEmailWithOptions.UserProperties
        upItem = up.Item("ShutDownMachine")
        ' The property is created only when absent, so repeated sends reuse the one property.
        If upItem Is Nothing Then
            upItem = up.Add("ShutDownMachine", Outlook.OlUserPropertyType.olText)
        End If

        If chkTurnOffPC.Enabled And chkTurnOffPC.Checked = True Then
            upItem.Value = "1"
        Else
            ' It is reset to empty so that an earlier shutdown choice on this message does not
            ' carry over.
            upItem.Value = ""
        End If

        ' Saving before closing keeps the deferred time, category and shutdown flag on the item.
        goEmailWithOptions.Save()
        gblnEmailWithOptionsWillBeSent = True

        ' Closing raises the Closed handler, which records the clicked button as the last one
        ' used.
        Me.Close()
    End Sub

    Private Sub TimerForDateTimePicker_Tick(sender As Object, e As EventArgs) Handles TimerForDateTimePicker.Tick
        ' The value is only advanced while the picker lacks focus, so it never overwrites a date
        ' the user is editing.
        If ctlDateTimePicker.Focused = False And ctlDateTimePicker.Value < Now() Then
            ctlDateTimePicker.Value = Now()
        End If
    End Sub
End Class
