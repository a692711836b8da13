' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which no package registry
' serves: one session kept in memory, with an Exchange mailbox and a "Personal Folders" store. It has
' only the members that the add-in calls, and those that the host program needs to act as a person.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Ribbon

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlInspectorClose
        olDiscard = 1
    End Enum

    Public Enum OlDefaultFolders
        olFolderOutbox = 4
        olFolderSentMail = 5
        olFolderInbox = 6
        olFolderDrafts = 16
    End Enum

    Public Enum OlExchangeStoreType
        olPrimaryExchangeMailbox = 0
        olNotExchange = 3
    End Enum

    Public Enum OlAccountType
        olExchange = 0
        olPop3 = 2
    End Enum

    Public Enum OlRuleType
        olRuleReceive = 0
        olRuleSend = 1
    End Enum

    Public Enum OlUserPropertyType
        olText = 1
    End Enum

    Public Enum OlImportance
        olImportanceLow = 0
        olImportanceNormal = 1
        olImportanceHigh = 2
    End Enum

    Public Class Application
        Public Event ItemSend(Item As Object, ByRef Cancel As Boolean)
        ''' <summary>Raised for each window that opens or closes (an Explorer or an Inspector).</summary>
        Public Event WindowOpened(window As Object)
        Public Event WindowClosed(window As Object)

        Private ReadOnly mInspectors As New List(Of Inspector)
        Private WithEvents mDeliveryTimer As New System.Windows.Forms.Timer With {.Interval = 1000, .Enabled = True}

        Public Sub New(version As String, exchange As Boolean)
            Me.Version = version
            Session = New [NameSpace](exchange)
            ActiveExplorer = New Explorer(Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox))
        End Sub

        Public ReadOnly Property Version As String
        Public ReadOnly Property Session As [NameSpace]
        Public ReadOnly Property ActiveExplorer As Explorer

        ''' <summary>The topmost open Inspector, or Nothing.</summary>
        Public ReadOnly Property ActiveInspector As Inspector
            Get
                Return mInspectors.LastOrDefault()
            End Get
        End Property

        Public Function CreateItem(ItemType As OlItemType) As Object
            ' ItemType is ignored, so every call gives a new draft MailItem, whereas Outlook
            ' creates an item of the requested type.
            Return New MailItem(Me, True)
        End Function

        ''' <summary>A mail arrives in Inbox.</summary>
        Public Function Receive(subject As String) As MailItem
            Dim mail As New MailItem(Me, False) With {.Subject = subject}
            mail.MoveTo(Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox))
            Return mail
        End Function

        ''' <summary>Outlook closes: every Inspector closes and delivery stops.</summary>
        Public Sub Quit()
            ' Unlike Outlook's Quit, this only closes the Inspectors and stops the delivery timer;
            ' the main window, the session and the process stay.
            For Each window In mInspectors.ToList()
                CloseInspector(window)
            Next
            mDeliveryTimer.Dispose()
        End Sub

        Friend Function RaiseItemSend(item As Object) As Boolean
            Dim cancel As Boolean = False
            RaiseEvent ItemSend(item, cancel)
            Return cancel
        End Function

        Friend Sub OpenInspector(item As MailItem)
            Dim window = mInspectors.FirstOrDefault(Function(i) i.CurrentItem Is item)
            If window IsNot Nothing Then
                window.Activate()
                Return
            End If
            window = New Inspector(Me, item)
            mInspectors.Add(window)
            RaiseEvent WindowOpened(window)
        End Sub

        Friend Sub ActivateInspector(window As Inspector)
            If mInspectors.Remove(window) Then mInspectors.Add(window)
        End Sub

        Friend Sub CloseInspector(window As Inspector)
            If mInspectors.Remove(window) Then RaiseEvent WindowClosed(window)
        End Sub

        ''' <summary>
        ''' A sent mail leaves its window. As in Outlook, an Inspector closes only once the code that
        ''' sent the mail has returned to the message loop.
        ''' </summary>
        Friend Sub LeaveWindow(item As MailItem)
            ActiveExplorer.EndInlineResponse(item)
            For Each window In mInspectors.Where(Function(i) i.CurrentItem Is item).ToList()
                If SynchronizationContext.Current Is Nothing Then
                    CloseInspector(window)
                Else
                    SynchronizationContext.Current.Post(Sub(state) CloseInspector(window), Nothing)
                End If
            Next
        End Sub

        ''' <summary>Moves each mail of Outbox whose deferred delivery time has come to Sent Items.</summary>
        Friend Sub Deliver()
            Dim sentItems = Session.GetDefaultFolder(OlDefaultFolders.olFolderSentMail)
            For Each mail In Session.GetDefaultFolder(OlDefaultFolders.olFolderOutbox).Items.ToList()
                If mail.DeferredDeliveryTime = MailItem.NoDate OrElse mail.DeferredDeliveryTime <= Now Then
                    mail.MoveTo(sentItems)
                End If
            Next
        End Sub

        Private Sub mDeliveryTimer_Tick(sender As Object, e As EventArgs) Handles mDeliveryTimer.Tick
            Deliver()
        End Sub
    End Class

    Public Class [NameSpace]
        Friend Sub New(exchange As Boolean)
            DefaultStore = New Store("Mailbox", exchange, "Inbox", "Drafts", "Outbox", "Sent Items", "Projects")
            Stores.Add(DefaultStore)
            Stores.Add(New Store("Personal Folders", False, "Archive"))
            DefaultAccount = New Account(If(exchange, OlAccountType.olExchange, OlAccountType.olPop3))
        End Sub

        Public ReadOnly Property Stores As New List(Of Store)
        Public ReadOnly Property DefaultStore As Store
        Friend ReadOnly Property DefaultAccount As Account

        Private Shared ReadOnly DefaultFolderNames As New Dictionary(Of OlDefaultFolders, String) From {
            {OlDefaultFolders.olFolderInbox, "Inbox"}, {OlDefaultFolders.olFolderDrafts, "Drafts"},
            {OlDefaultFolders.olFolderOutbox, "Outbox"}, {OlDefaultFolders.olFolderSentMail, "Sent Items"}}

        Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As Folder
            Return DefaultStore.Folders.First(Function(f) f.Name = DefaultFolderNames(FolderType))
        End Function

        ''' <summary>Outlook's folder dialog: every folder of both stores; Cancel gives Nothing.</summary>
        Public Function PickFolder() As Folder
            Using dialog As New FolderPicker(Stores.SelectMany(Function(s) s.Folders))
                If dialog.ShowDialog() = DialogResult.OK Then Return CType(dialog.Folders.SelectedItem, Folder)
            End Using
            Return Nothing
        End Function

        Public Function GetItemFromID(EntryIDItem As String) As Object
            ' Searches the folders of every store and takes no store ID argument. An unknown ID
            ' makes First throw InvalidOperationException rather than the COM error Outlook
            ' raises.
            Return Stores.SelectMany(Function(s) s.Folders).SelectMany(Function(f) f.Items).First(Function(m) m.EntryID = EntryIDItem)
        End Function
    End Class

    Public Class FolderPicker
        Inherits Form

        Public ReadOnly Folders As New ListBox With {.Dock = DockStyle.Fill}
        Public ReadOnly OkButton As New Button With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = DockStyle.Bottom}
        Private ReadOnly mCancelButton As New Button With {.Text = "Cancel", .DialogResult = System.Windows.Forms.DialogResult.Cancel, .Dock = DockStyle.Bottom}

        Public Sub New(folders As IEnumerable(Of Folder))
            Text = "Select Folder"
            Me.Folders.Items.AddRange(folders.ToArray())
            Controls.AddRange({Me.Folders, OkButton, mCancelButton})
            AcceptButton = OkButton
            CancelButton = mCancelButton
        End Sub
    End Class

    Public Class Account
        Friend Sub New(type As OlAccountType)
            AccountType = type
        End Sub

        Public ReadOnly Property AccountType As OlAccountType
    End Class

    Public Class Store
        Private ReadOnly mRules As New List(Of Rule)

        Friend Sub New(name As String, exchange As Boolean, ParamArray folderNames() As String)
            DisplayName = name
            ExchangeStoreType = If(exchange, OlExchangeStoreType.olPrimaryExchangeMailbox, OlExchangeStoreType.olNotExchange)
            Folders.AddRange(folderNames.Select(Function(n) New Folder(Me, n)))
        End Sub

        Public ReadOnly Property DisplayName As String
        Public ReadOnly Property ExchangeStoreType As OlExchangeStoreType
        Public ReadOnly Property Folders As New List(Of Folder)

        ''' <summary>The saved rules; what is done to them counts only after Rules.Save.</summary>
        Public Function GetRules() As Rules
            Return New Rules(mRules)
        End Function
    End Class

    Public Class Rules
        Implements IEnumerable

        Private ReadOnly mSaved As List(Of Rule)
        Private ReadOnly mRules As List(Of Rule)

        Friend Sub New(saved As List(Of Rule))
            mSaved = saved
            mRules = New List(Of Rule)(saved)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mRules.Count
            End Get
        End Property

        ''' <summary>A rule by its number, from 1, or by its name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Rule
            Get
                If TypeOf Index Is String Then Return mRules.First(Function(r) r.Name = CStr(Index))
                Return mRules(CInt(Index) - 1)
            End Get
        End Property

        Public Sub Remove(Index As Object)
            mRules.Remove(Item(Index))
        End Sub

        Public Function Create(Name As String, RuleType As OlRuleType) As Rule
            Dim rule As New Rule(Name, RuleType)
            mRules.Add(rule)
            Return rule
        End Function

        Public Sub Save()
            mSaved.Clear()
            mSaved.AddRange(mRules)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mRules.GetEnumerator()
        End Function
    End Class

    Public Class Rule
        Friend Sub New(name As String, type As OlRuleType)
            Me.Name = name
            RuleType = type
        End Sub

        Public Property Name As String
        Public Property Enabled As Boolean
        Public ReadOnly Property RuleType As OlRuleType
        Public ReadOnly Property Conditions As New RuleConditions
        Public ReadOnly Property Actions As New RuleActions
    End Class

    Public Class RuleConditions
        Public ReadOnly Property AnyCategory As New RuleCondition
        Public ReadOnly Property OnLocalMachine As New RuleCondition
    End Class

    Public Class RuleCondition
        Public Property Enabled As Boolean
    End Class

    Public Class RuleActions
        Public ReadOnly Property CopyToFolder As New MoveOrCopyRuleAction
        Public ReadOnly Property ClearCategories As New RuleAction
    End Class

    Public Class RuleAction
        Public Property Enabled As Boolean
    End Class

    Public Class MoveOrCopyRuleAction
        Inherits RuleAction

        Public Property Folder As Folder
    End Class

    Public Class Folder
        Friend Sub New(store As Store, name As String)
            Me.Store = store
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Store As Store
        ''' <summary>
        ''' Items is a plain List indexed from 0, while Outlook's Items collection is indexed from
        ''' 1. Code written for Outlook that reads Items(1) gets the second mail here.
        ''' </summary>
        Public ReadOnly Property Items As New List(Of MailItem)

        Public ReadOnly Property FolderPath As String
            Get
                Return "\\" & Store.DisplayName & "\" & Name
            End Get
        End Property

        Public ReadOnly Property FullFolderPath As String
            Get
                Return FolderPath
            End Get
        End Property

        Public Function GetTable() As Table
            Return New Table(Items.ToList())
        End Function

        Public Overrides Function ToString() As String
            Return FolderPath
        End Function
    End Class

    Public Class Table
        Private ReadOnly mRows As List(Of MailItem)
        Private mNextRow As Integer

        Friend Sub New(rows As List(Of MailItem))
            mRows = rows
        End Sub

        Public ReadOnly Property Columns As New Columns

        Public ReadOnly Property EndOfTable As Boolean
            Get
                Return mNextRow >= mRows.Count
            End Get
        End Property

        Public Function GetNextRow() As Row
            mNextRow += 1
            Return New Row(mRows(mNextRow - 1))
        End Function

        ''' <summary>The rows whose property equals the value, for the form "@SQL=(property = 'value')".</summary>
        Public Function Restrict(Filter As String) As Table
            ' Only a single equality in exactly this form is read, and the value is compared as a
            ' whole string. Any other DASL or Jet filter that Outlook accepts throws
            ' ArgumentException here.
            Dim match = Regex.Match(Filter, "^@SQL=\((\S+) = '(.*)'\)$")
            If Not match.Success Then Throw New ArgumentException("The stand-in does not read this filter: " & Filter)
            Return New Table(mRows.Where(Function(m) CStr(m.PropertyValue(match.Groups(1).Value)) = match.Groups(2).Value).ToList())
        End Function
    End Class

    Public Class Columns
        Private ReadOnly mNames As New List(Of String)

        Public Sub RemoveAll()
            mNames.Clear()
        End Sub

        Public Function Add(Name As String) As Column
            ' The names are kept but never read, so the columns set here neither limit nor order
            ' what Row gives.
            mNames.Add(Name)
            Return New Column
        End Function
    End Class

    Public Class Column
    End Class

    Public Class Row
        Private ReadOnly mItem As MailItem

        Friend Sub New(item As MailItem)
            mItem = item
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                ' Row reads by property name only, whatever columns were added. A numeric column
                ' index, which Outlook accepts, becomes a name such as "1" and throws, as does any
                ' name other than EntryID or a user property's schema name.
                Return mItem.PropertyValue(CStr(Index))
            End Get
        End Property
    End Class

    Public Class Explorer
        Public Event SelectionChange()

        Private mCurrentFolder As Folder
        Private mInlineResponse As MailItem

        Friend Sub New(folder As Folder)
            mCurrentFolder = folder
        End Sub

        Public ReadOnly Property Selection As New Selection
        Public ReadOnly Property Ribbons As New List(Of RibbonBase)
        Public ReadOnly Property RibbonType As String = "Microsoft.Outlook.Explorer"

        ''' <summary>Showing another folder clears the selection.</summary>
        Public Property CurrentFolder As Folder
            Get
                Return mCurrentFolder
            End Get
            Set(value As Folder)
                mCurrentFolder = value
                ClearSelection()
            End Set
        End Property

        ''' <summary>The reply being written in the Reading Pane, or Nothing.</summary>
        Public ReadOnly Property ActiveInlineResponse As Object
            Get
                Return mInlineResponse
            End Get
        End Property

        Public Sub StartInlineResponse(reply As MailItem)
            mInlineResponse = reply
        End Sub

        Friend Sub EndInlineResponse(item As MailItem)
            If mInlineResponse Is item Then mInlineResponse = Nothing
        End Sub

        ''' <summary>The main window comes to the front; the stand-in has no real window to raise.</summary>
        Public Sub Activate()
        End Sub

        Public Sub [Select](items As IEnumerable(Of MailItem))
            Selection.Clear()
            For Each item In items
                Selection.Add(item)
            Next
            RaiseEvent SelectionChange()
        End Sub

        Public Sub ClearSelection()
            [Select]({})
        End Sub

        Public Function IsItemSelectableInView(Item As Object) As Boolean
            Return mCurrentFolder.Items.Contains(Item)
        End Function

        Public Sub AddToSelection(Item As Object)
            ' Adds any object, even one outside the shown folder or already selected. Outlook
            ' raises an error for an item that is not selectable in the view.
            Selection.Add(Item)
            RaiseEvent SelectionChange()
        End Sub
    End Class

    ''' <summary>
    ''' Collection(Of Object) indexes from 0, so Selection(1) is the second item here, while
    ''' Outlook's Selection counts from 1.
    ''' </summary>
    Public Class Selection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
    End Class

    Public Class Inspector
        Private ReadOnly mApp As Application

        Friend Sub New(app As Application, item As MailItem)
            mApp = app
            CurrentItem = item
            RibbonType = If(item.Composing, "Microsoft.Outlook.Mail.Compose", "Microsoft.Outlook.Mail.Read")
        End Sub

        Public ReadOnly Property CurrentItem As Object
        Public ReadOnly Property Ribbons As New List(Of RibbonBase)
        Public ReadOnly Property RibbonType As String

        ''' <summary>The window closes; the stand-in keeps no unsaved copy of the mail to drop.</summary>
        Public Sub Close(SaveMode As OlInspectorClose)
            mApp.CloseInspector(Me)
        End Sub

        Public Sub Activate()
            mApp.ActivateInspector(Me)
        End Sub
    End Class

    Public Class MailItem
        ''' <summary>The date by which Outlook means "none".</summary>
        Public Shared ReadOnly NoDate As New Date(4501, 1, 1)

        Private ReadOnly mApp As Application
        Private mImportance As OlImportance = OlImportance.olImportanceNormal
        Private mCategories As String = ""
        Private mDeferredDeliveryTime As Date = NoDate

        Friend Sub New(app As Application, composing As Boolean)
            mApp = app
            Me.Composing = composing
            UserProperties = New UserProperties(Me)
        End Sub

        ''' <summary>True for a draft, False once it is sent or for a received mail.</summary>
        Friend Property Composing As Boolean

        ''' <summary>
        ''' The ID exists from creation, so even an unsaved new mail has one; Outlook gives a new
        ''' item its EntryID only when it is first saved.
        ''' </summary>
        Public ReadOnly Property EntryID As String = Guid.NewGuid().ToString("N")
        Public Property [To] As String = ""
        Public Property Subject As String = ""
        Public ReadOnly Property UserProperties As UserProperties
        Public ReadOnly Property Parent As Folder
        Public Property Saved As Boolean = True

        ''' <summary>
        ''' Read-only here and always the session's default account; in Outlook this property can
        ''' also be set to send from another account.
        ''' </summary>
        Public ReadOnly Property SendUsingAccount As Account
            Get
                Return mApp.Session.DefaultAccount
            End Get
        End Property

        Public Property Importance As OlImportance
            Get
                Return mImportance
            End Get
            Set(value As OlImportance)
                mImportance = value
                Saved = False
            End Set
        End Property

        Public Property Categories As String
            Get
                Return mCategories
            End Get
            Set(value As String)
                mCategories = value
                Saved = False
            End Set
        End Property

        Public Property DeferredDeliveryTime As Date
            Get
                Return mDeferredDeliveryTime
            End Get
            Set(value As Date)
                mDeferredDeliveryTime = value
                Saved = False
            End Set
        End Property

        ''' <summary>A new mail is saved into Drafts.</summary>
        Public Sub Save()
            If Parent Is Nothing Then MoveTo(mApp.Session.GetDefaultFolder(OlDefaultFolders.olFolderDrafts))
            Saved = True
        End Sub

        ''' <summary>Opens the mail in an Inspector; the stand-in's windows are never modal.</summary>
        Public Sub Display(Optional Modal As Object = False)
            mApp.OpenInspector(Me)
        End Sub

        ''' <summary>
        ''' Raises ItemSend every time. Unless a handler cancels, the mail leaves its window and goes
        ''' to Outbox, once, and on to Sent Items when its deferred delivery time has come.
        ''' </summary>
        Public Sub Send()
            If mApp.RaiseItemSend(Me) Then Return
            mApp.LeaveWindow(Me)
            If Not Composing Then Return
            Composing = False
            MoveTo(mApp.Session.GetDefaultFolder(OlDefaultFolders.olFolderOutbox))
            mApp.Deliver()
        End Sub

        Public Function Reply() As MailItem
            ' Only the subject is set: To stays empty and the body is not quoted, whereas
            ' Outlook's Reply addresses the reply to the sender.
            Return New MailItem(mApp, True) With {.Subject = "RE: " & Subject}
        End Function

        Friend Sub MoveTo(folder As Folder)
            If Parent IsNot Nothing Then Parent.Items.Remove(Me)
            _Parent = folder
            folder.Items.Add(Me)
        End Sub

        ''' <summary>A property by the name a table uses: EntryID, or a user property's schema name.</summary>
        Friend Function PropertyValue(name As String) As Object
            If name = "EntryID" Then Return EntryID
            Dim match = Regex.Match(name, "^http://schemas\.microsoft\.com/mapi/string/\{[0-9A-F-]+\}/([^/]+)/0x0000001E$", RegexOptions.IgnoreCase)
            If Not match.Success Then Throw New ArgumentException("The stand-in does not know the property " & name)
            Return UserProperties.Item(match.Groups(1).Value)?.Value
        End Function
    End Class

    Public Class UserProperties
        Private ReadOnly mItem As MailItem
        Private ReadOnly mProperties As New List(Of UserProperty)

        Friend Sub New(item As MailItem)
            mItem = item
        End Sub

        ''' <summary>The property of that name, or Nothing.</summary>
        Default Public ReadOnly Property Item(Index As Object) As UserProperty
            Get
                ' A numeric index is turned into a name such as "1", so lookup by position, which
                ' Outlook allows from 1, finds nothing here.
                Return mProperties.FirstOrDefault(Function(p) p.Name = CStr(Index))
            End Get
        End Property

        Public Function Add(Name As String, Type As OlUserPropertyType) As UserProperty
            Dim added As New UserProperty(mItem, Name)
            mProperties.Add(added)
            Return added
        End Function
    End Class

    Public Class UserProperty
        Private ReadOnly mItem As MailItem
        Private mValue As Object = ""

        Friend Sub New(item As MailItem, name As String)
            mItem = item
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                mValue = value
                mItem.Saved = False
            End Set
        End Property
    End Class

End Namespace
