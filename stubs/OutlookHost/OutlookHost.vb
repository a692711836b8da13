' The host program, a stand-in for Outlook itself: it makes a session, loads the add-in as the VSTO
' runtime does, runs the Windows Forms message loop, and turns each command typed on standard input
' into what a person does in Outlook. Arguments: --version X (Outlook's version), --pop3 (the default
' account and store are not Exchange).
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports OP = Microsoft.Office.Interop.Outlook

Module OutlookHost
    Private mOutlook As OP.Application
    Private mRuntime As AddInRuntime

    <STAThread>
    Sub Main(args As String())
        Dim version = "16.0.0.0"
        Dim exchange = True
        For i = 0 To args.Length - 1
            If args(i) = "--version" Then version = args(i + 1)
            If args(i) = "--pop3" Then exchange = False
        Next

        Dim context As New WindowsFormsSynchronizationContext
        SynchronizationContext.SetSynchronizationContext(context)
        ' In this stub the Application is built directly with an Outlook version and an Exchange
        ' flag; Outlook's Application is a COM object that takes no such arguments.
        mOutlook = New OP.Application(version, exchange)
        AddHandler mOutlook.WindowOpened, Sub(window) Console.WriteLine("window opened: " & Describe(window))
        AddHandler mOutlook.WindowClosed, Sub(window) Console.WriteLine("window closed: " & Describe(window))
        mRuntime = New AddInRuntime(Assembly.Load("OutlookBooster"), mOutlook)
        Console.WriteLine("Outlook " & version & If(exchange, " (Exchange)", " (POP3)") & " started with the add-in; the main window shows Inbox.")

        Dim reader As New Thread(Sub() ReadCommands(context)) With {.IsBackground = True}
        reader.Start()
        Application.Run()
    End Sub

    ''' <summary>Reads the commands on its own thread; each runs on the message loop's thread.</summary>
    Private Sub ReadCommands(context As SynchronizationContext)
        Dim word As String
        Do
            Dim line = If(Console.ReadLine(), "quit").Trim()
            word = line.Split(" "c)(0)
            Dim rest = line.Substring(word.Length).Trim()
            If word = "wait" Then
                Thread.Sleep(CInt(Val(rest) * 1000))
                Console.WriteLine("waited " & rest & " s")
            ElseIf word <> "" Then
                context.Send(Sub(state) Run(word, rest), Nothing)
            End If
        Loop Until word = "quit"
    End Sub

    Private Sub Run(word As String, rest As String)
        Dim explorer = mOutlook.ActiveExplorer
        Try
            Select Case word
                Case "receive"
                    mOutlook.Receive(rest)
                    Console.WriteLine("a mail arrived in Inbox: " & rest)
                Case "list"
                    List(If(rest = "", explorer.CurrentFolder, FindFolder(rest)))
                Case "folder"
                    explorer.CurrentFolder = FindFolder(rest)
                    Console.WriteLine("the main window shows " & explorer.CurrentFolder.FolderPath)
                Case "select"
                    explorer.Select(rest.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(n) ItemOfShownFolder(n)))
                    Console.WriteLine("selected: " & explorer.Selection.Count & " item(s)")
                Case "ribbon"
                    ShowRibbon(FindRibbon(rest))
                Case "click"
                    Click(FindRibbon(rest.Split(" "c)(0)), rest.Split(" "c).Last())
                Case "new"
                    Dim mail = CType(mOutlook.CreateItem(OP.OlItemType.olMailItem), OP.MailItem)
                    mail.To = rest.Split(" "c)(0)
                    mail.Subject = rest.Substring(mail.To.Length).Trim()
                    mail.Display()
                Case "open"
                    ItemOfShownFolder(rest).Display()
                Case "reply"
                    explorer.StartInlineResponse(ItemOfShownFolder(rest).Reply())
                    Console.WriteLine("writing an inline reply in the Reading Pane")
                Case "send"
                    Dim mail As OP.MailItem = If(explorer.ActiveInlineResponse, mOutlook.ActiveInspector?.CurrentItem)
                    If mail Is Nothing Then Throw New InvalidOperationException("there is no mail to send")
                    mail.Send()
                    Console.WriteLine(If(mail.Parent Is Nothing, "the mail was not sent", "the mail is in " & mail.Parent.FolderPath))
                Case "rules"
                    ShowRules()
                Case "quit"
                    mRuntime.Shutdown()
                    Console.WriteLine("Outlook closed")
                    Application.ExitThread()
                Case Else
                    Console.WriteLine("unknown command: " & word)
            End Select
        Catch ex As Exception
            Console.WriteLine("error: " & ex.ToString())
        End Try
    End Sub

    Private Function FindFolder(name As String) As OP.Folder
        Return mOutlook.Session.Stores.SelectMany(Function(s) s.Folders).First(Function(f) f.Name = name)
    End Function

    Private Function ItemOfShownFolder(number As String) As OP.MailItem
        ' In this stub a folder's Items are numbered from 0, so the item number a person types,
        ' which counts from 1, is lowered by one; in Outlook itself the Items collection is
        ' indexed from 1.
        Return mOutlook.ActiveExplorer.CurrentFolder.Items(CInt(number) - 1)
    End Function

    Private Sub List(folder As OP.Folder)
        Console.WriteLine(folder.FolderPath & ": " & folder.Items.Count & " item(s)")
        ' The loop runs from 0 to Count - 1 because this stub's Items collection starts at 0,
        ' unlike Outlook's, which starts at 1; the listing still shows the number plus one,
        ' matching what the select, open and reply commands take.
        For i = 0 To folder.Items.Count - 1
            Dim mail = folder.Items(i)
            Dim deferred = If(mail.DeferredDeliveryTime = OP.MailItem.NoDate, "none", mail.DeferredDeliveryTime.ToString("yyyy-MM-dd HH:mm:ss"))
            Console.WriteLine("  {0}. {1} | importance {2} | categories '{3}' | deferred {4} | ShutDownMachine '{5}'{6}",
                              i + 1, mail.Subject, mail.Importance.ToString().Replace("olImportance", ""), mail.Categories,
                              deferred, mail.UserProperties("ShutDownMachine")?.Value,
                              If(mOutlook.ActiveExplorer.Selection.Contains(mail), " | selected", ""))
        Next
    End Sub

    ''' <summary>A ribbon of the main window or of the active Inspector, by its class name.</summary>
    Private Function FindRibbon(name As String) As RibbonBase
        Dim ribbons = mOutlook.ActiveExplorer.Ribbons.AsEnumerable()
        If mOutlook.ActiveInspector IsNot Nothing Then ribbons = ribbons.Concat(mOutlook.ActiveInspector.Ribbons)
        Return ribbons.First(Function(r) r.GetType().Name = name)
    End Function

    Private Sub ShowRibbon(ribbon As RibbonBase)
        Console.WriteLine(ribbon.GetType().Name)
        For Each group In ribbon.Tabs.SelectMany(Function(t) t.Groups)
            Console.WriteLine("  group {0}: {1}", group.Label, If(group.Visible, "visible", "hidden"))
            For Each button In group.Items
                Console.WriteLine("    {0} '{1}': {2}, {3}", button.Name, button.Label,
                                  If(button.Visible, "visible", "hidden"), If(button.Enabled, "enabled", "disabled"))
            Next
        Next
    End Sub

    ''' <summary>A person can click only a button that is shown and enabled.</summary>
    Private Sub Click(ribbon As RibbonBase, name As String)
        Dim group = ribbon.Tabs.SelectMany(Function(t) t.Groups).First(Function(g) g.Items.Any(Function(b) b.Name = name))
        Dim button = CType(group.Items.First(Function(b) b.Name = name), RibbonButton)
        If Not (group.Visible AndAlso button.Visible AndAlso button.Enabled) Then
            Console.WriteLine("the button " & name & " is hidden or disabled")
            Return
        End If
        Console.WriteLine("clicking " & name)
        button.PerformClick()
        Console.WriteLine("clicked " & name)
    End Sub

    Private Sub ShowRules()
        Dim rules = mOutlook.Session.DefaultStore.GetRules()
        Console.WriteLine(rules.Count & " rule(s)")
        For Each rule As OP.Rule In rules
            Console.WriteLine("  '{0}' {1}{2}; conditions: AnyCategory {3}, OnLocalMachine {4}; actions: CopyToFolder {5} {6}, ClearCategories {7}",
                              rule.Name, rule.RuleType, If(rule.Enabled, " enabled", " disabled"),
                              rule.Conditions.AnyCategory.Enabled, rule.Conditions.OnLocalMachine.Enabled,
                              rule.Actions.CopyToFolder.Enabled, rule.Actions.CopyToFolder.Folder?.FolderPath,
                              rule.Actions.ClearCategories.Enabled)
        Next
    End Sub

    Private Function Describe(window As Object) As String
        If TypeOf window Is OP.Explorer Then Return "main window"
        Dim mail As OP.MailItem = window.CurrentItem
        Return If(window.RibbonType.EndsWith("Compose"), "compose window", "read window") & ": To '" & mail.To & "', Subject '" & mail.Subject & "'"
    End Function
End Module
