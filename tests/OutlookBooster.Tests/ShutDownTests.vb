Imports System.IO
Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>
''' Turn off the PC once a flagged mail is in Sent Items. Only the stand-in shutdown.exe in
''' stubs/ is reached; it writes its arguments to the log.
''' </summary>
Public Class ShutDownTests
    ''' <summary>
    ''' A single temp file is shared by every test in the class. Its path goes out through an
    ''' environment variable so the launched executable can write its arguments there.
    ''' </summary>
    Private Shared ReadOnly Log As String = Path.GetTempFileName()

    ''' <summary>
    ''' This runs once, before the first test. It walks up from the test binaries folder until one
    ''' contains stubs\shutdown.exe.
    ''' </summary>
    Shared Sub New()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "stubs", "shutdown.exe"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        ' Prepending puts the stubs folder ahead of the system folders when "shutdown" is looked
        ' up on PATH.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(folder, "stubs") & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("SHUTDOWN_STANDIN_LOG", Log)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the log is emptied before each one and holds
    ''' only that test's calls.
    ''' </summary>
    Public Sub New()
        File.WriteAllText(Log, "")
    End Sub

    Private Shared Function SendFlagged(o As Outlook) As OP.MailItem
        Dim mail = CType(o.App.CreateItem(OP.OlItemType.olMailItem), OP.MailItem)
        ' The add-in looks for this text user property on mails in Sent Items; "1" marks the mail.
        mail.UserProperties.Add("ShutDownMachine", OP.OlUserPropertyType.olText).Value = "1"
        Outlook.Run(Sub() mail.Send())
        Return mail
    End Function

    Private Shared Sub TickEvery50Milliseconds(o As Outlook)
        ' The shorter interval makes the sent-folder check fire many times within the test's wait.
        Outlook.Run(Sub() o.Ribbon(Of Ribbon_Explorer).Timer_CheckMessagesInSentFolder.Interval = 50)
    End Sub

    <Fact>
    Public Sub OneTickClearsEveryFlagAndShowsOneFormWhoseCancelShutsNothingDown()
        Using o As New Outlook()
            Dim mails = {SendFlagged(o), SendFlagged(o)}
            Dim forms = 0
            Outlook.WhenShown(Of frmShutDownPC)(Sub(f)
                                                    forms += 1
                                                    ' Both flags are already blanked and saved when the
                                                    ' form appears, so one tick handles every flagged
                                                    ' mail before a single form is shown.
                                                    Assert.All(mails, Sub(m) Assert.Equal("", m.UserProperties("ShutDownMachine").Value))
                                                    Assert.All(mails, Sub(m) Assert.True(m.Saved))
                                                    f.btnCancel.PerformClick()
                                                End Sub)
            TickEvery50Milliseconds(o)
            ' One second spans many ticks, so the count of 1 shows that later ticks find no flags
            ' left.
            Outlook.Wait(1000)

            Assert.Equal(1, forms)
            Outlook.Run(Sub() Assert.Empty(Application.OpenForms.OfType(Of frmShutDownPC)()))
            ' An empty log means no shutdown command ran after Cancel.
            Assert.Equal("", File.ReadAllText(Log))
        End Using
    End Sub

    <Fact>
    Public Sub TheEndOfTheCountShutsThePcDownOnce()
        Using o As New Outlook()
            SendFlagged(o)
            ' A faster countdown lets it finish inside the 2.5-second wait.
            Outlook.WhenShown(Of frmShutDownPC)(Sub(f) f.TimerCountDown.Interval = 10)
            TickEvery50Milliseconds(o)
            Outlook.Wait(2500)

            ' Exactly one line means the command ran once, with an immediate shutdown.
            Assert.Equal({"/s /t 0"}, File.ReadAllLines(Log))
        End Using
    End Sub

    <Fact>
    Public Sub OutsideExchangeTheFirstTickSwitchesTheTimerOffAndShowsNothing()
        Using o As New Outlook(exchange:=False)
            SendFlagged(o)
            TickEvery50Milliseconds(o)
            Outlook.Wait(300)

            Outlook.Run(Sub()
                            ' Outside Exchange, the first tick disables the timer instead of
                            ' handling the flagged mail.
                            Assert.False(o.Ribbon(Of Ribbon_Explorer).Timer_CheckMessagesInSentFolder.Enabled)
                            Assert.Empty(Application.OpenForms.OfType(Of frmShutDownPC)())
                        End Sub)
        End Using
    End Sub
End Class
