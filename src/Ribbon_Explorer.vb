Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Explorer ribbon with the importance buttons and the settings/about group. It also owns the timer
''' that scans the Sent folder every 10 seconds.
''' </summary>
Public Class Ribbon_Explorer

    ''' <summary>
    ''' grpItemImportance is published through gRibbonGroup_Importance so
    ''' oActiveExplorer_SelectionChange can switch its buttons. When the registry value or its key is
    ''' missing, the default True keeps the group visible.
    ''' </summary>
    Private Sub Ribbon_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load
        'Store the ribbon group in the global variable.
        gRibbonGroup_Importance = grpItemImportance

        'Show or hide this ribbon group depending on value stored in registry.
        gRibbonGroup_Importance.Visible = If(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email", _
                                                                        "Show_ImportanceButtons", True), True)

        'Perform the rest of actions is oActiveExplorer_SelectionChange() procedure in ThisAddIn.vb module, based on the selection of items in the Explorer window.
    End Sub

    Private Sub btnIncreaseImportance_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnIncreaseImportance.Click
        subChangeEmailImportance(enuEmailImportance.Up)
    End Sub

    Private Sub btnDecreaseImportance_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnDecreaseImportance.Click
        subChangeEmailImportance(enuEmailImportance.Down)
    End Sub

    ''' <summary>
    ''' The flag is cleared before the dialog, so a value left over from an earlier showing cannot
    ''' open a new email. It is read only after the dialog closes.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnAbout.Click
        gblnCreateEmailToTorberaMinolor = False

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Dim oform As New frmAbout
        oform.ShowDialog()
        oform.Dispose()
        oform = Nothing

        If gblnCreateEmailToTorberaMinolor Then
            Dim oEmailToTorberaMinolor As Outlook.MailItem = gappOutlook.CreateItem(Outlook.OlItemType.olMailItem)
            oEmailToTorberaMinolor.To = "Torbera.Minolor@hotmail.com"
            oEmailToTorberaMinolor.Subject = "Aid4Email"
            ' Display(True) opens the draft modally, so this handler returns only after that
            ' window closes.
            oEmailToTorberaMinolor.Display(True)
        End If
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnSettings.Click
        Dim oform As New frmSettings
        oform.ShowDialog()
        oform.Dispose()
        oform = Nothing
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnTest.Click

        'Code used for testing purposes only.

    End Sub

    ''' <summary>
    ''' Only Exchange stores are scanned. Any other store type switches the timer off for the rest
    ''' of the session, and this handler never turns it back on.
    ''' </summary>
    Private Sub Timer_CheckMessagesInSentFolder_Tick(sender As Object, e As EventArgs) Handles Timer_CheckMessagesInSentFolder.Tick
        Dim oSentFolder As Outlook.Folder = gappOutlook.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)

        'Turn off this timer under following conditions.
        If oSentFolder.Store.ExchangeStoreType = Outlook.OlExchangeStoreType.olNotExchange Then
            'Turn off this timer when user is using POP3/IMAP accounts.
            Timer_CheckMessagesInSentFolder.Enabled = False
            Exit Sub
        End If

        ' Reading a table avoids opening every item. The columns are reset so each row carries the
        ' EntryID needed by GetItemFromID.
        Dim oMessagesTable As Outlook.Table = oSentFolder.GetTable
        Dim oColumns As Outlook.Columns = oMessagesTable.Columns

        'Remove all Columns and add 2 columns to the table, these are needed to retrieve item(s) from store.
        oColumns.RemoveAll()
        oColumns.Add("EntryID")
        oColumns.Add("http://schemas.microsoft.com/mapi/string/{00020329-0000-0000-C000-000000000046}/ShutDownMachine/0x0000001E")

        'Search for prope with value 1
        oMessagesTable = oMessagesTable.Restrict("@SQL=(http://schemas.microsoft.com/mapi/string/{00020329-0000-0000-C000-000000000046}/ShutDownMachine/0x0000001E = '1')")

        'Exit the procedure if none row is found in table.
        If oMessagesTable.EndOfTable Then Exit Sub

        ' Each matched message has its flag cleared and saved, so later ticks no longer match it.
        ' With three flagged messages there are three saves but only one shutdown form.
        While Not oMessagesTable.EndOfTable
            Dim oRow As Outlook.Row = oMessagesTable.GetNextRow()

            'Get the message.
            Dim oMail As Outlook.MailItem = gappOutlook.Session.GetItemFromID(oRow("EntryID"))

            'Reset the value.
            Dim oUserProperties As Outlook.UserProperties = oMail.UserProperties
            ' This name must match the named property used in the column and the Restrict filter.
            Dim oUserProperty As Outlook.UserProperty = oUserProperties("ShutDownMachine")

            ' Any value other than '1' drops the message out of the filter.
            oUserProperty.Value = ""
            oMail.Save()
        End While

        ' A Windows Forms timer keeps ticking while a modal form pumps messages. Clearing the
        ' flags first stops those ticks from finding the same messages again.
        Dim oform As New frmShutDownPC
        oform.ShowDialog()
        oform.Dispose()
        oform = Nothing
    End Sub

End Class
