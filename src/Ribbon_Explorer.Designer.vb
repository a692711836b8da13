Partial Class Ribbon_Explorer
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ribbon_Explorer))
        Me.Timer_CheckMessagesInSentFolder = New System.Windows.Forms.Timer(Me.components)
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.grpItemImportance = Me.Factory.CreateRibbonGroup
        Me.btnIncreaseImportance = Me.Factory.CreateRibbonButton
        Me.btnDecreaseImportance = Me.Factory.CreateRibbonButton
        Me.Tab2 = Me.Factory.CreateRibbonTab
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.btnSettings = Me.Factory.CreateRibbonButton
        Me.btnAbout = Me.Factory.CreateRibbonButton
        Me.btnTest = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.grpItemImportance.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer_CheckMessagesInSentFolder
        '
        Me.Timer_CheckMessagesInSentFolder.Enabled = True
        Me.Timer_CheckMessagesInSentFolder.Interval = 10000
        Me.Timer_CheckMessagesInSentFolder.Tag = "10000 = 10 sekund"
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.ControlId.OfficeId = "TabMail"
        Me.Tab1.Groups.Add(Me.grpItemImportance)
        Me.Tab1.Label = "TabMail"
        Me.Tab1.Name = "Tab1"
        '
        'grpItemImportance
        '
        Me.grpItemImportance.Items.Add(Me.btnIncreaseImportance)
        Me.grpItemImportance.Items.Add(Me.btnDecreaseImportance)
        Me.grpItemImportance.Label = "Importance"
        Me.grpItemImportance.Name = "grpItemImportance"
        '
        'btnIncreaseImportance
        '
        Me.btnIncreaseImportance.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btnIncreaseImportance.Image = CType(resources.GetObject("btnIncreaseImportance.Image"), System.Drawing.Image)
        Me.btnIncreaseImportance.Label = "Increase"
        Me.btnIncreaseImportance.Name = "btnIncreaseImportance"
        Me.btnIncreaseImportance.ScreenTip = "Increase importance"
        Me.btnIncreaseImportance.ShowImage = True
        Me.btnIncreaseImportance.SuperTip = "Click to increase importance of selected item(s)"
        '
        'btnDecreaseImportance
        '
        Me.btnDecreaseImportance.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btnDecreaseImportance.Image = CType(resources.GetObject("btnDecreaseImportance.Image"), System.Drawing.Image)
        Me.btnDecreaseImportance.Label = "Decrease"
        Me.btnDecreaseImportance.Name = "btnDecreaseImportance"
        Me.btnDecreaseImportance.ScreenTip = "Decrease importance"
        Me.btnDecreaseImportance.ShowImage = True
        Me.btnDecreaseImportance.SuperTip = "Click to decrease importance of selected item(s)"
        '
        'Tab2
        '
        Me.Tab2.Groups.Add(Me.Group1)
        Me.Tab2.Label = "Aid4Email"
        Me.Tab2.Name = "Tab2"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.btnSettings)
        Me.Group1.Items.Add(Me.btnAbout)
        Me.Group1.Items.Add(Me.btnTest)
        Me.Group1.Label = "Aid4Email"
        Me.Group1.Name = "Group1"
        '
        'btnSettings
        '
        Me.btnSettings.Label = "Settings"
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.ScreenTip = "Aid4Email's settings"
        Me.btnSettings.SuperTip = "Click to customize Aid4Email's settings"
        '
        'btnAbout
        '
        Me.btnAbout.Label = "About"
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.ScreenTip = "Aid4Email version information"
        Me.btnAbout.SuperTip = "Click to show version information and other details about Aid4Email"
        '
        'btnTest
        '
        Me.btnTest.Label = "Test"
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Visible = False
        '
        'Ribbon_Explorer
        '
        Me.Name = "Ribbon_Explorer"
        Me.RibbonType = "Microsoft.Outlook.Explorer"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.Tab2)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.grpItemImportance.ResumeLayout(False)
        Me.grpItemImportance.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents grpItemImportance As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnIncreaseImportance As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents btnDecreaseImportance As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Timer_CheckMessagesInSentFolder As System.Windows.Forms.Timer
    Friend WithEvents Tab2 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnSettings As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents btnAbout As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents btnTest As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
