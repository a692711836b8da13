' Adds send buttons to the compose window ribbon. On load, one registry flag decides whether all
' five button groups are shown. Every button goes through the same routine, which sends the mail
' open in the active inspector. Before sending, that routine records two things in module-level
' variables: that the send started from an inspector, and which item is being sent.
Imports Microsoft.Office.Tools.Ribbon
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class Ribbon_Inspector_MailCompose
    Private Sub Ribbon_MailCompose_Load(sender As Object, e As RibbonUIEventArgs) Handles MyBase.Load
        Dim blnEnable As Boolean

        ' If() turns a Nothing result into True, so a missing key still enables the groups; a
        ' stored value is converted to Boolean.
        blnEnable = If(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Aid4Email\SendWithOptions", "EnableFor_Inspector", True), True)
        Group1.Visible = blnEnable
        Group2.Visible = blnEnable
        Group3.Visible = blnEnable
        Group4.Visible = blnEnable
        Group5.Visible = blnEnable
    End Sub


    Private Sub btn1_Click(sender As Object, e As RibbonControlEventArgs) Handles btn1.Click
        subSendWithOptionsFromInspector()
    End Sub

    Private Sub btn2_Click(sender As Object, e As RibbonControlEventArgs) Handles btn2.Click
        subSendWithOptionsFromInspector()
    End Sub

    Private Sub btn3_Click(sender As Object, e As RibbonControlEventArgs) Handles btn3.Click
        subSendWithOptionsFromInspector()
    End Sub

    Private Sub btn4_Click(sender As Object, e As RibbonControlEventArgs) Handles btn4.Click
        subSendWithOptionsFromInspector()
    End Sub

    Private Sub btn5_Click(sender As Object, e As RibbonControlEventArgs) Handles btn5.Click
        subSendWithOptionsFromInspector()
    End Sub


    Public Sub subSendWithOptionsFromInspector()
        ' The flag is set before Send, so it is already True while any handler raised by Send
        ' runs.
        gblnEmailIsSentFromInspector = True
        ' CurrentItem is typed as Object; a non-mail item fails on this assignment.
        goEmailWithOptions = gappOutlook.ActiveInspector.CurrentItem
        goEmailWithOptions.Send()
    End Sub

End Class
