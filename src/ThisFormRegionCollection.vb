''' <summary>
''' Gives the add-in's form regions as one collection and lets a caller look up the regions of a
''' single Outlook Explorer or Inspector window. Each indexer asks Globals.ThisAddIn.GetFormRegions
''' for that window's regions, passing WindowFormRegionCollection as the wanted type, and casts the
''' result to that type.
''' </summary>
<Global.System.Diagnostics.DebuggerNonUserCode()>
Friend NotInheritable Class ThisFormRegionCollection
    Inherits Global.Microsoft.Office.Tools.Outlook.FormRegionCollectionBase
 
Public Sub New(ByVal list As Global.System.Collections.Generic.IList(Of Global.Microsoft.Office.Tools.Outlook.IFormRegion))
    MyBase.New(list)
End Sub
Default Friend ReadOnly Property Item(ByVal explorer As Global.Microsoft.Office.Interop.Outlook.Explorer) As WindowFormRegionCollection
    Get
        Dim formRegions As Global.Microsoft.Office.Tools.Outlook.FormRegionCollectionBase = Globals.ThisAddIn.GetFormRegions(explorer, GetType(WindowFormRegionCollection))
        ' CType throws InvalidCastException if GetFormRegions returns any other collection type; a
        ' Nothing result passes through as Nothing.
        Return CType(formRegions, WindowFormRegionCollection)
    End Get
End Property
Default Friend ReadOnly Property Item(ByVal inspector As Global.Microsoft.Office.Interop.Outlook.Inspector) As WindowFormRegionCollection
    Get
        Dim formRegions As Global.Microsoft.Office.Tools.Outlook.FormRegionCollectionBase = Globals.ThisAddIn.GetFormRegions(inspector, GetType(WindowFormRegionCollection))
        ' Same cast as the Explorer overload, so the two overloads fail in the same way.
        Return CType(formRegions, WindowFormRegionCollection)
    End Get
End Property
End Class
