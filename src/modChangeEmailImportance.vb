Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Moves the importance of the items selected in the active explorer one step, between low and
''' high. Only an item whose importance changed is saved.
''' </summary>
Module modChangeEmailImportance
    Public Enum enuEmailImportance
        Up
        Down
    End Enum

    Public Sub subChangeEmailImportance(direction As enuEmailImportance)
        Dim oItem As Object

        For Each oItem In gappOutlook.ActiveExplorer.Selection
            If direction = enuEmailImportance.Up And oItem.Importance < Outlook.OlImportance.olImportanceHigh Then
                oItem.Importance = oItem.Importance + 1
                oItem.Save()
            ElseIf direction = enuEmailImportance.Down And oItem.Importance > Outlook.OlImportance.olImportanceLow Then
                oItem.Importance = oItem.Importance - 1
                oItem.Save()
            End If
        Next
    End Sub
End Module
