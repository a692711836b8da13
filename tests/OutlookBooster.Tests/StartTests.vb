Imports Microsoft.Win32
Imports Outlook_Booster

''' <summary>The add-in starts, seeds its settings and loads the Explorer ribbon.</summary>
Public Class StartTests
    ''' <summary>
    ''' With nothing stored, the start writes each default: Booleans as "True" strings, and the
    ''' radio-button default as the integer 1, which Registry.SetValue keeps as a number.
    ''' </summary>
    <Fact>
    Public Sub StartSeedsTheDefaultsAndShowsTheImportanceGroup()
        Using o As New Outlook()
            Assert.Equal("True", Registry.GetValue(Outlook.Options, "EnableFor_Inspector", Nothing))
            Assert.Equal("True", Registry.GetValue(Outlook.Options, "EnableFor_ReadingPaneEditor", Nothing))
            Assert.Equal("True", Registry.GetValue(Outlook.Main, "Show_ImportanceButtons", Nothing))
            Assert.Equal("True", Registry.GetValue(Outlook.Main, "Show_GoToEmailsFolderButton", Nothing))
            Assert.Equal(1, Registry.GetValue(Outlook.Options, "SaveMessageCopy_DefaultValueStoredInRadioButtons", Nothing))
            Assert.Equal("True", Registry.GetValue(Outlook.Options, "SaveMessageCopy_LastValue", Nothing))
            Assert.True(o.Ribbon(Of Ribbon_Explorer).grpItemImportance.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StoredValuesSurviveTheStartAndCanHideTheImportanceGroup()
        ' The value written before the start is not reset to its default, and it decides the
        ' group's visibility when the ribbon loads.
        Using o As New Outlook(stored:=Sub() Registry.SetValue(Outlook.Main, "Show_ImportanceButtons", False))
            Assert.Equal("False", Registry.GetValue(Outlook.Main, "Show_ImportanceButtons", Nothing))
            Assert.False(o.Ribbon(Of Ribbon_Explorer).grpItemImportance.Visible)
        End Using
    End Sub
End Class
