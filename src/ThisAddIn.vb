' Outlook add-in entry class. On startup it stores the Outlook application in the shared
' gappOutlook, tracks the active explorer and writes default settings under the current user's
' registry key without overwriting values already there. Application_ItemSend runs for each
' outgoing item. For sends flagged as coming from an inspector, and for the Reading Pane inline
' reply on version 15 or later, it opens the send-with-options dialog through subSendWithOptions
' and cancels the original send unless the dialog confirmed. The confirmation flag
' gblnEmailWithOptionsWillBeSent and the item in goEmailWithOptions are shared state, and a
' confirmed send re-enters ItemSend, which must recognise it so no second prompt appears. Explorer
' selection changes enable or disable the importance buttons in gRibbonGroup_Importance, and the
' remaining members are host wiring that creates Application and the task pane collection and
' raises Startup.
Imports System.Windows.Forms
Imports OP = Microsoft.Office.Interop.Outlook

<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObject(0)> _
<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.Outlook.OutlookAddInBase

#Region "Variables"

    ''' <summary>
    ''' Assigned once at startup, so only the explorer active then raises SelectionChange here and
    ''' supplies the inline response checked in Application_ItemSend.
    ''' </summary>
    Private WithEvents oActiveExplorer As OP.Explorer

#End Region

    Private Sub Application_Startup() Handles Me.Startup
        ' Other modules read gappOutlook, so it must be set before any of their code runs.
        gappOutlook = Me.Application
        oActiveExplorer = gappOutlook.ActiveExplorer

        'Register values in registry if they don't exist yet.
        With My.Computer.Registry

            ' Creating the parent key first lets the Show_ values below be checked and written
            ' under it.
            .CurrentUser.CreateSubKey("Software\Aid4Email").Close()

            ' Passing Nothing as the default makes GetValue return Nothing both when the key and
            ' when the value is missing, so each default is written only the first time and later
            ' user choices survive.
            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_Inspector", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_Inspector", True)
            End If

            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_ReadingPaneEditor", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_ReadingPaneEditor", True)
            End If

            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_ImportanceButtons", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_ImportanceButtons", True)
            End If

            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_GoToEmailsFolderButton", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email", "Show_GoToEmailsFolderButton", True)
            End If

            ' The 1 is an Integer and is stored as a DWORD, while the Boolean defaults in this
            ' block go through ToString and are stored as the text True.
            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_DefaultValueStoredInRadioButtons", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_DefaultValueStoredInRadioButtons", 1)
            End If

            If .GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_LastValue", Nothing) Is Nothing Then
                .SetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "SaveMessageCopy_LastValue", True)
            End If

        End With

        'Perform the rest of actions is the Item_Open() procedure in modChangeEmailImportance.vb module, based on the selection of emails.
    End Sub

    ''' <summary>
    ''' Cancel is ByRef, and leaving it False lets Outlook send the item as it is.
    ''' </summary>
    Private Sub Application_ItemSend(Item As Object, ByRef Cancel As Boolean) Handles Application.ItemSend
        If gblnEmailIsSentFromInspector Then
            ' The flag is cleared before the dialog opens, so the nested Send made from
            ' subSendWithOptions takes the Else branch instead of prompting again.
            gblnEmailIsSentFromInspector = False

            'Show options when sending email.
            subSendWithOptions()

            ' Confirmed: the dialog has already sent goEmailWithOptions, so the inspector is
            ' closed and its draft discarded without a save prompt, with Cancel left False.
            If gblnEmailWithOptionsWillBeSent Then
                'The email was sent from frmSendWithOptions form, it means no prompt is needed.
                gappOutlook.ActiveInspector.Close(OP.OlInspectorClose.olDiscard)
            Else
                'Cancel sending of the email.
                Cancel = True
            End If
        Else
            ' Val stops at the second dot, so a version such as 15.0.4569.1506 gives 15.
            Dim oEmailWithOptions As OP.MailItem

            'Show prompt YES/NO asking user if he/she wants to send email with options only when sending message is done directly in Reading Pane.
            'In Outlook 2013 and 2016 the procedure is fired only when sending message directly in Reading Pane.
            If Val(gappOutlook.Version) >= 15 _
            AndAlso My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_ReadingPaneEditor", True) = True Then
                ' ActiveInlineResponse is Nothing when no reply is being edited in the Reading
                ' Pane, and oActiveExplorer when Outlook started without a main window. Such sends
                ' pass through without a prompt.
                If oActiveExplorer Is Nothing Then Exit Sub
                oEmailWithOptions = oActiveExplorer.ActiveInlineResponse
                If oEmailWithOptions Is Nothing Then Exit Sub
                ' This is a reference comparison, so only the inline draft itself triggers the
                ' prompt. The Send that subSendWithOptions makes for it finds it in
                ' goEmailWithOptions and passes without a second prompt.
                If Item Is oEmailWithOptions AndAlso Item IsNot goEmailWithOptions Then
                    ' Recorded before the dialog opens, because subSendWithOptions sends whatever
                    ' goEmailWithOptions holds.
                    goEmailWithOptions = Item

                    subSendWithOptions()

                    ' goEmailWithOptions keeps the draft here, so the nested ItemSend for the same
                    ' object fails the IsNot test and passes silently.
                    If gblnEmailWithOptionsWillBeSent Then
                        'The email was sent from frmSendWithOptions form, it means no prompt is needed.

                    Else
                        'Cancel sending of the email.
                        Cancel = True
                        ' Cleared so that a later Send of the same draft is prompted again instead
                        ' of being taken for an already confirmed one.
                        goEmailWithOptions = Nothing

                    End If
                Else
                    ' Any other item, including the draft re-sent after confirmation, keeps Cancel
                    ' False and goes out without a prompt.
                    Exit Sub
                End If
            Else
                ' With a version below 15 or the setting turned off, sends from the explorer pass
                ' without a prompt.
                Exit Sub
            End If
        End If
    End Sub

    Sub subSendWithOptions()
        ' Reset first, so closing the dialog without confirming leaves the flag False and the
        ' caller cancels the send.
        gblnEmailWithOptionsWillBeSent = False

        'Prompt used in both Inspector and Explorer window.
        Dim oform As New frmSendWithOptions
        oform.ShowDialog()
        oform.Dispose()
        oform = Nothing

        If gblnEmailWithOptionsWillBeSent Then
            ' This Send raises Application_ItemSend again for the same item, and the flag and
            ' reference checks there stop a second prompt.
            goEmailWithOptions.Send()
        End If
    End Sub

    Private Sub oActiveExplorer_SelectionChange() Handles oActiveExplorer.SelectionChange
        Dim oButton As Object

        ' With one or more selected items, for example three, every button in the group is
        ' enabled; with zero, for example in an empty folder, all are disabled.
        If oActiveExplorer.Selection.Count > 0 Then
            ' Relies on the explorer ribbon's Load having already published the group, and sets
            ' enabled late-bound through Object.
            For Each oButton In gRibbonGroup_Importance.Items
                oButton.enabled = True
            Next
        Else
            For Each oButton In gRibbonGroup_Importance.Items
                oButton.enabled = False
            Next
        End If
    End Sub

    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection

    ''' <summary>
    ''' Declared WithEvents, so the Handles Application.ItemSend clause takes effect once Initialize
    ''' assigns it.
    ''' </summary>
    Friend WithEvents Application As OP.Application

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New(ByVal factory As Microsoft.Office.Tools.Outlook.Factory, ByVal serviceProvider As System.IServiceProvider)
        MyBase.New(factory, serviceProvider, "AddIn", "ThisAddIn")
        ' Stored before Initialize runs, because InitializeControls creates the task pane
        ' collection through Globals.Factory.
        Globals.Factory = factory
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' Assigning the host's Application object attaches the ItemSend handler.
        Me.Application = Me.GetHostItem(Of OP.Application)(GetType(OP.Application), "Application")
        Globals.ThisAddIn = Me
        Global.System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        ' OnStartup raises the Startup event, which runs Application_Startup.
        Me.OnStartup()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub InitializeDataBindings()
        ' BindToData runs between BeginInit and EndInit, so the task pane collection is not
        ' finished before binding ends.
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Without a data host there is no cache to fill, so initialization goes on without cached
        ' data.
        If (Me.DataHost Is Nothing) Then
            Return
        End If
        If Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        Me.BeginInit()
        Me.CustomTaskPanes.BeginInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        ' Must run before BeginInitialization, which calls BeginInit on this collection.
        Me.CustomTaskPanes = Globals.Factory.CreateCustomTaskPaneCollection(Nothing, Nothing, "CustomTaskPanes", "CustomTaskPanes", Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' The task panes are disposed before the base shutdown completes.
        Me.CustomTaskPanes.Dispose()
        MyBase.OnShutdown()
    End Sub

End Class
