Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.Win32
Imports OP = Microsoft.Office.Interop.Outlook

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: Outlook (the stand-in) with the add-in loaded by the stand-in's runtime, as the host
''' program starts it, on one Windows Forms thread that every test shares.
''' </summary>
Public NotInheritable Class Outlook
    Implements IDisposable

    Public Const Options As String = "HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions"
    Public Const Main As String = "HKEY_CURRENT_USER\Software\Aid4Email"

    Private Shared ReadOnly mUi As SynchronizationContext = StartUiThread()
    Private Shared mFailure As Exception

    Public ReadOnly App As OP.Application
    Private ReadOnly mRuntime As AddInRuntime

    ''' <summary>Starts on a registry without the Aid4Email keys, once the given values are stored.</summary>
    Public Sub New(Optional version As String = "16.0.0.0", Optional exchange As Boolean = True, Optional stored As Action = Nothing)
        Dim app As OP.Application = Nothing
        Dim runtime As AddInRuntime = Nothing
        Run(Sub()
                Registry.CurrentUser.DeleteSubKeyTree("Software\Aid4Email", False)
                stored?.Invoke()
                app = New OP.Application(version, exchange)
                runtime = New AddInRuntime(GetType(Outlook_Booster.ThisAddIn).Assembly, app)
            End Sub)
        Me.App = app
        mRuntime = runtime
    End Sub

    Public ReadOnly Property Explorer As OP.Explorer
        Get
            Return App.ActiveExplorer
        End Get
    End Property

    Public Function Folder(type As OP.OlDefaultFolders) As OP.Folder
        Return App.Session.GetDefaultFolder(type)
    End Function

    ''' <summary>The ribbon of type T of the main window or of the active Inspector.</summary>
    Public Function Ribbon(Of T As RibbonBase)() As T
        Dim inspector = If(App.ActiveInspector?.Ribbons, New List(Of RibbonBase))
        Return Explorer.Ribbons.Concat(inspector).OfType(Of T)().Single()
    End Function

    ''' <summary>Clicks a ribbon button; returns once the click and every dialog it opened are done.</summary>
    Public Sub Click(Of T As RibbonBase)(button As Func(Of T, RibbonButton))
        Dim ribbon = Me.Ribbon(Of T)()
        Run(Sub() button(ribbon).PerformClick())
    End Sub

    ''' <summary>Opens a compose window with a new mail, as a person does with New Email.</summary>
    Public Function Compose() As OP.MailItem
        Dim mail = CType(App.CreateItem(OP.OlItemType.olMailItem), OP.MailItem)
        mail.To = "someone@example.com"
        mail.Subject = "Hello"
        Run(Sub() mail.Display())
        Return mail
    End Function

    ''' <summary>
    ''' What a person does in the next dialog of type T (and title, if given) once it is shown;
    ''' also from inside another dialog.
    ''' </summary>
    Public Shared Sub WhenShown(Of T As Form)(act As Action(Of T), Optional title As String = Nothing)
        Dim watch = Sub()
                        Dim poll As New System.Windows.Forms.Timer With {.Interval = 20}
                        AddHandler poll.Tick, Sub()
                                                  Dim dialog = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso (title Is Nothing OrElse f.Text = title))
                                                  If dialog Is Nothing Then Return
                                                  poll.Dispose()
                                                  dialog.BeginInvoke(Sub()
                                                                         Try
                                                                             act(dialog)
                                                                         Catch ex As Exception
                                                                             mFailure = ex
                                                                             dialog.Close()
                                                                         End Try
                                                                     End Sub)
                                              End Sub
                        poll.Start()
                    End Sub
        If SynchronizationContext.Current Is mUi Then watch() Else Run(watch)
    End Sub

    ''' <summary>A click on a link label, as a person makes it.</summary>
    Public Shared Sub ClickLink(link As LinkLabel)
        Dim onLinkClicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onLinkClicked.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>Lets the message loop run, so that timers tick.</summary>
    Public Shared Sub Wait(milliseconds As Integer)
        Thread.Sleep(milliseconds)
        Run(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Runs on the Windows Forms thread; a dialog left open fails the test after 20 s.</summary>
    Public Shared Sub Run(act As Action)
        Dim done As New ManualResetEventSlim
        mUi.Post(Sub(state)
                     Try
                         act()
                     Catch ex As Exception
                         mFailure = ex
                     End Try
                     done.Set()
                 End Sub, Nothing)
        If Not done.Wait(20000) Then
            mUi.Post(Sub(state) Application.OpenForms.Cast(Of Form)().ToList().ForEach(Sub(f) f.Close()), Nothing)
            done.Wait()
            mFailure = New TimeoutException("a dialog was left open")
        End If
        Dim failure = mFailure
        mFailure = Nothing
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Function StartUiThread() As SynchronizationContext
        Dim context As SynchronizationContext = Nothing
        Dim ready As New ManualResetEventSlim
        Dim ui As New Thread(Sub()
                                 context = New WindowsFormsSynchronizationContext
                                 SynchronizationContext.SetSynchronizationContext(context)
                                 ready.Set()
                                 Application.Run()
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.Wait()
        Return context
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() mRuntime.Shutdown())
        Registry.CurrentUser.DeleteSubKeyTree("Software\Aid4Email", False)
    End Sub
End Class
