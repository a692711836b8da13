''' <summary>
''' Typed collection for one Outlook window's form regions, which ThisFormRegionCollection's
''' indexers cast to; its only member is this pass-through constructor.
''' </summary>
<Global.System.Diagnostics.DebuggerNonUserCode()>
Friend NotInheritable Class WindowFormRegionCollection
    Inherits Global.Microsoft.Office.Tools.Outlook.FormRegionCollectionBase
 
Public Sub New(ByVal list As Global.System.Collections.Generic.IList(Of Global.Microsoft.Office.Tools.Outlook.IFormRegion))
    MyBase.New(list)
End Sub

End Class
