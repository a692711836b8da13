Option Strict On
Option Explicit On


<System.Diagnostics.DebuggerNonUserCode(),
 System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")>
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property Ribbon_MailRead() As Outlook_Booster.Ribbon_Inspector_MailRead
        Get
            Return Me.GetRibbon(Of Outlook_Booster.Ribbon_Inspector_MailRead)()
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property Ribbon_MailCompose() As Outlook_Booster.Ribbon_Inspector_MailCompose
        Get
            Return Me.GetRibbon(Of Outlook_Booster.Ribbon_Inspector_MailCompose)()
        End Get
    End Property

    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
        MyBase.New(factory)
    End Sub

    Default Friend ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As Outlook_Booster.ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of Outlook_Booster.ThisRibbonCollection)(inspector)
        End Get
    End Property

    Default Friend ReadOnly Property Item(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As Outlook_Booster.ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of Outlook_Booster.ThisRibbonCollection)(explorer)
        End Get
    End Property
End Class
