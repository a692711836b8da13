' Module-wide state: the Outlook application, the mail being sent, send-source flags and a ribbon
' group reference.
Imports Outlook = Microsoft.Office.Interop.Outlook

Module modPublicVariables
    Public gappOutlook As Outlook.Application
    Public goEmailWithOptions As Outlook.MailItem
    Public gblnEmailIsSentFromInspector As Boolean
    Public gblnEmailWithOptionsWillBeSent As Boolean
    Public gblnCreateEmailToTorberaMinolor As Boolean
    Public gRibbonGroup_Importance As Microsoft.Office.Tools.Ribbon.RibbonGroup
End Module
