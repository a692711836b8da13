Imports Microsoft.Office.Tools.Ribbon

Partial Class Ribbon_Inspector_MailCompose
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.btn1 = Me.Factory.CreateRibbonButton
        Me.Tab2 = Me.Factory.CreateRibbonTab
        Me.Group2 = Me.Factory.CreateRibbonGroup
        Me.btn2 = Me.Factory.CreateRibbonButton
        Me.Tab3 = Me.Factory.CreateRibbonTab
        Me.Group3 = Me.Factory.CreateRibbonGroup
        Me.btn3 = Me.Factory.CreateRibbonButton
        Me.Tab4 = Me.Factory.CreateRibbonTab
        Me.Group4 = Me.Factory.CreateRibbonGroup
        Me.btn4 = Me.Factory.CreateRibbonButton
        Me.Tab5 = Me.Factory.CreateRibbonTab
        Me.Group5 = Me.Factory.CreateRibbonGroup
        Me.btn5 = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.Tab4.SuspendLayout()
        Me.Group4.SuspendLayout()
        Me.Tab5.SuspendLayout()
        Me.Group5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.ControlId.OfficeId = "TabNewMailMessage"
        Me.Tab1.Groups.Add(Me.Group1)
        Me.Tab1.Label = "TabNewMailMessage"
        Me.Tab1.Name = "Tab1"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.btn1)
        Me.Group1.Label = "Aid4Email"
        Me.Group1.Name = "Group1"
        Me.Group1.Position = Me.Factory.RibbonPosition.BeforeOfficeId("GroupClipboard")
        '
        'btn1
        '
        Me.btn1.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btn1.Label = "Send with options"
        Me.btn1.Name = "btn1"
        Me.btn1.OfficeImageId = "SendDefault"
        Me.btn1.ScreenTip = "This provides with various options for sending Email"
        Me.btn1.ShowImage = True
        Me.btn1.SuperTip = "This will show a window in which sending options can be configured before actually " &
    "sending the Email out."
        '
        'Tab2
        '
        Me.Tab2.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab2.ControlId.OfficeId = "TabInsert"
        Me.Tab2.Groups.Add(Me.Group2)
        Me.Tab2.Label = "TabInsert"
        Me.Tab2.Name = "Tab2"
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.btn2)
        Me.Group2.Label = "Aid4Email"
        Me.Group2.Name = "Group2"
        Me.Group2.Position = Me.Factory.RibbonPosition.BeforeOfficeId("GroupInclude")
        '
        'btn2
        '
        Me.btn2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btn2.Label = "Send with options"
        Me.btn2.Name = "btn2"
        Me.btn2.OfficeImageId = "SendDefault"
        Me.btn2.ScreenTip = "This provides with various options for sending Email"
        Me.btn2.ShowImage = True
        Me.btn2.SuperTip = "This will show a window in which sending options can be configured before actually " &
    "sending the Email out."
        '
        'Tab3
        '
        Me.Tab3.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab3.ControlId.OfficeId = "TabOptions"
        Me.Tab3.Groups.Add(Me.Group3)
        Me.Tab3.Label = "TabOptions"
        Me.Tab3.Name = "Tab3"
        '
        'Group3
        '
        Me.Group3.Items.Add(Me.btn3)
        Me.Group3.Label = "Aid4Email"
        Me.Group3.Name = "Group3"
        Me.Group3.Position = Me.Factory.RibbonPosition.BeforeOfficeId("GroupThemes")
        '
        'btn3
        '
        Me.btn3.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btn3.Label = "Send with options"
        Me.btn3.Name = "btn3"
        Me.btn3.OfficeImageId = "SendDefault"
        Me.btn3.ScreenTip = "This provides with various options for sending Email"
        Me.btn3.ShowImage = True
        Me.btn3.SuperTip = "This will show a window in which sending options can be configured before actually " &
    "sending the Email out."
        '
        'Tab4
        '
        Me.Tab4.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab4.ControlId.OfficeId = "TabFormatText"
        Me.Tab4.Groups.Add(Me.Group4)
        Me.Tab4.Label = "TabFormatText"
        Me.Tab4.Name = "Tab4"
        '
        'Group4
        '
        Me.Group4.Items.Add(Me.btn4)
        Me.Group4.Label = "Aid4Email"
        Me.Group4.Name = "Group4"
        Me.Group4.Position = Me.Factory.RibbonPosition.BeforeOfficeId("GroupClipboard")
        '
        'btn4
        '
        Me.btn4.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btn4.Label = "Send with options"
        Me.btn4.Name = "btn4"
        Me.btn4.OfficeImageId = "SendDefault"
        Me.btn4.ScreenTip = "This provides with various options for sending Email"
        Me.btn4.ShowImage = True
        Me.btn4.SuperTip = "This will show a window in which sending options can be configured before actually " &
    "sending the Email out."
        '
        'Tab5
        '
        Me.Tab5.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab5.ControlId.OfficeId = "TabReviewWord"
        Me.Tab5.Groups.Add(Me.Group5)
        Me.Tab5.Label = "TabReviewWord"
        Me.Tab5.Name = "Tab5"
        '
        'Group5
        '
        Me.Group5.Items.Add(Me.btn5)
        Me.Group5.Label = "Aid4Email"
        Me.Group5.Name = "Group5"
        Me.Group5.Position = Me.Factory.RibbonPosition.BeforeOfficeId("GroupProofing")
        '
        'btn5
        '
        Me.btn5.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btn5.Label = "Send with options"
        Me.btn5.Name = "btn5"
        Me.btn5.OfficeImageId = "SendDefault"
        Me.btn5.ScreenTip = "This provides with various options for sending Email"
        Me.btn5.ShowImage = True
        Me.btn5.SuperTip = "This will show a window in which sending options can be configured before actually " &
    "sending the Email out."
        '
        'Ribbon_Inspector_MailCompose
        '
        Me.Name = "Ribbon_Inspector_MailCompose"
        Me.RibbonType = "Microsoft.Outlook.Mail.Compose"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.Tab2)
        Me.Tabs.Add(Me.Tab3)
        Me.Tabs.Add(Me.Tab4)
        Me.Tabs.Add(Me.Tab5)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.Tab4.ResumeLayout(False)
        Me.Tab4.PerformLayout()
        Me.Group4.ResumeLayout(False)
        Me.Group4.PerformLayout()
        Me.Tab5.ResumeLayout(False)
        Me.Tab5.PerformLayout()
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btn1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab2 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group2 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btn2 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab3 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group3 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btn3 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab4 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group4 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btn4 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab5 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group5 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btn5 As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
