Imports Outlook_Booster
Imports OP = Microsoft.Office.Interop.Outlook

''' <summary>The importance buttons of the Explorer ribbon.</summary>
Public Class ImportanceTests
    <Fact>
    Public Sub IncreaseRaisesEachSelectedMailOneStepAndStopsAtHigh()
        Using o As New Outlook()
            ' Both mails are selected, so one click must change both of them; a single step up
            ' from the starting importance reaches High.
            Dim mails = {o.App.Receive("One"), o.App.Receive("Two")}
            o.Explorer.Select(mails)

            o.Click(Of Ribbon_Explorer)(Function(r) r.btnIncreaseImportance)
            Assert.All(mails, Sub(m) Assert.Equal(OP.OlImportance.olImportanceHigh, m.Importance))
            ' Saved is True, so the change was written to each item and not only set in memory.
            Assert.All(mails, Sub(m) Assert.True(m.Saved))

            ' A second click at High leaves the importance at High; it does not wrap around.
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnIncreaseImportance)
            Assert.All(mails, Sub(m) Assert.Equal(OP.OlImportance.olImportanceHigh, m.Importance))
        End Using
    End Sub

    <Fact>
    Public Sub DecreaseFromHighReachesLowAndStopsThere()
        Using o As New Outlook()
            Dim mail = o.App.Receive("One")
            mail.Importance = OP.OlImportance.olImportanceHigh
            o.Explorer.Select({mail})

            ' Three clicks from High: the first gives Normal, the second Low, and the third leaves
            ' it at Low.
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnDecreaseImportance)
            Assert.Equal(OP.OlImportance.olImportanceNormal, mail.Importance)
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnDecreaseImportance)
            o.Click(Of Ribbon_Explorer)(Function(r) r.btnDecreaseImportance)
            Assert.Equal(OP.OlImportance.olImportanceLow, mail.Importance)
        End Using
    End Sub

    <Fact>
    Public Sub TheButtonsAreEnabledOnlyWhileSomethingIsSelected()
        Using o As New Outlook()
            ' The group is taken once, before the selection changes, so the checks below see the
            ' same buttons being enabled and disabled.
            Dim group = o.Ribbon(Of Ribbon_Explorer).grpItemImportance
            o.Explorer.Select({o.App.Receive("One")})
            Assert.All(group.Items, Sub(b) Assert.True(b.Enabled))

            o.Explorer.Select({})
            ' An empty selection must disable every button in the group.
            Assert.All(group.Items, Sub(b) Assert.False(b.Enabled))
        End Using
    End Sub
End Class
