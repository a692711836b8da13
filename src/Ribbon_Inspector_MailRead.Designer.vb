Imports Microsoft.Office.Tools.Ribbon

Partial Class Ribbon_Inspector_MailRead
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ribbon_Inspector_MailRead))
        Me.Timer_SelectThisEmail = New System.Windows.Forms.Timer(Me.components)
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.btnShowFolderOfThisEmail = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer_SelectThisEmail
        '
        Me.Timer_SelectThisEmail.Interval = 200
        Me.Timer_SelectThisEmail.Tag = "Tento timer musí být defaultně deaktivovaný, tj. Enabled = False "
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.ControlId.OfficeId = "TabReadMessage"
        Me.Tab1.Groups.Add(Me.Group1)
        Me.Tab1.Label = "TabReadMessage"
        Me.Tab1.Name = "Tab1"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.btnShowFolderOfThisEmail)
        Me.Group1.Label = "Aid4Email"
        Me.Group1.Name = "Group1"
        '
        'btnShowFolderOfThisEmail
        '
        Me.btnShowFolderOfThisEmail.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btnShowFolderOfThisEmail.Image = CType(resources.GetObject("btnShowFolderOfThisEmail.Image"), System.Drawing.Image)
        Me.btnShowFolderOfThisEmail.Label = "Go to Email's folder"
        Me.btnShowFolderOfThisEmail.Name = "btnShowFolderOfThisEmail"
        Me.btnShowFolderOfThisEmail.ScreenTip = "Find this Email in Navigation pane"
        Me.btnShowFolderOfThisEmail.ShowImage = True
        Me.btnShowFolderOfThisEmail.SuperTip = "This will show up the folder within Navigation pane to which this Email belongs t" &
    "o and select this Email in it."
        '
        'Ribbon_Inspector_ReadEmail
        '
        Me.Name = "Ribbon_Inspector_ReadEmail"
        Me.RibbonType = "Microsoft.Outlook.Mail.Read"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnShowFolderOfThisEmail As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Timer_SelectThisEmail As System.Windows.Forms.Timer
End Class
