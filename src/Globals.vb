''' <summary>
''' The running add-in and the factory that the runtime handed it, shared with the ribbons.
''' </summary>
Friend NotInheritable Class Globals
    Friend Shared ThisAddIn As Global.Outlook_Booster.ThisAddIn
    Friend Shared Factory As Microsoft.Office.Tools.Outlook.Factory
End Class
