' Stand-in for the VSTO runtime (Microsoft.Office.Tools and its Outlook and Ribbon parts,
' Microsoft.Office.Core's ribbon sizes and the runtime's loader), which no package registry serves.
' It has only the members that the add-in calls, and loads the add-in as the VSTO runtime does.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports Microsoft.Office.Tools.Outlook
Imports Microsoft.Office.Tools.Ribbon
Imports OP = Microsoft.Office.Interop.Outlook

Namespace Microsoft.Office.Core
    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum
End Namespace

Namespace Microsoft.Office.Tools
    ''' <summary>The cache of data that a document keeps; an Outlook add-in has none.</summary>
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(hostItem As Object)
        Sub StartCaching(hostItem As Object, memberName As String)
        Sub StopCaching(hostItem As Object, memberName As String)
        Function IsCached(hostItem As Object, memberName As String) As Boolean
        Function NeedsFill(hostItem As Object, memberName As String) As Boolean
    End Interface

    ''' <summary>The add-in's task panes; it adds none.</summary>
    Public NotInheritable Class CustomTaskPaneCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Outlook
    Public NotInheritable Class Factory
        Private ReadOnly mRibbonFactory As New RibbonFactory

        Public Function GetRibbonFactory() As RibbonFactory
            Return mRibbonFactory
        End Function

        Public Function CreateCustomTaskPaneCollection(host As Object, hostItem As Object, primaryCookie As String, identifier As String, container As Object) As Microsoft.Office.Tools.CustomTaskPaneCollection
            Return New Microsoft.Office.Tools.CustomTaskPaneCollection
        End Function
    End Class

    Public Interface IFormRegion
    End Interface

    Public MustInherit Class FormRegionCollectionBase
        Private ReadOnly mFormRegions As IList(Of IFormRegion)

        Protected Sub New(list As IList(Of IFormRegion))
            mFormRegions = list
        End Sub
    End Class

    Public MustInherit Class OutlookAddInBase
        Public Event Startup As EventHandler

        Private mHostApplication As Object

        Protected Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
        End Sub

        ''' <summary>Nothing: an Outlook add-in has no cached data.</summary>
        Protected ReadOnly Property DataHost As Microsoft.Office.Tools.ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
        End Sub

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        Protected Function GetHostItem(Of T)(type As Type, primaryCookie As String) As T
            ' Both arguments are ignored: this stub returns the application that RunStartup
            ' stored, cast to T, and Nothing before RunStartup has run; VSTO instead asks the host
            ' for the object named by the cookie.
            Return CType(mHostApplication, T)
        End Function

        ''' <summary>The form regions of an Explorer or Inspector; the stand-in's windows hold none.</summary>
        Public Function GetFormRegions(window As Object, type As Type) As FormRegionCollectionBase
            Return CType(Activator.CreateInstance(type, New List(Of IFormRegion)), FormRegionCollectionBase)
        End Function

        Friend Sub RunStartup(hostApplication As Object)
            mHostApplication = hostApplication
            Initialize()
            InitializeDataBindings()
            FinishInitialization()
        End Sub

        Friend Sub RunShutdown()
            OnShutdown()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon
    Public Delegate Sub RibbonUIEventHandler(sender As Object, e As RibbonUIEventArgs)
    Public Delegate Sub RibbonControlEventHandler(sender As Object, e As RibbonControlEventArgs)

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
        Public Property OfficeId As String
    End Class

    Public Class RibbonPosition
        Public Property OfficeId As String
    End Class

    Public Class RibbonPositionFactory
        Public Function BeforeOfficeId(officeId As String) As RibbonPosition
            Return New RibbonPosition With {.OfficeId = officeId}
        End Function
    End Class

    Public Class RibbonFactory
        ''' <summary>Every ribbon made with this factory and not yet disposed.</summary>
        Friend ReadOnly Ribbons As New List(Of RibbonBase)

        Public ReadOnly Property RibbonPosition As New RibbonPositionFactory

        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function

        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function

        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
    End Class

    Public MustInherit Class RibbonComponent
        Public Property Name As String
        Public Property Label As String
        Public Property Visible As Boolean = True

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonComponent

        Public ReadOnly Property ControlId As New RibbonControlId
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent

        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Property Position As RibbonPosition
    End Class

    Public Class RibbonControl
        Inherits RibbonComponent

        Public Property Enabled As Boolean = True
    End Class

    Public Class RibbonButton
        Inherits RibbonControl

        Public Event Click As RibbonControlEventHandler

        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
        Public Property Image As Image
        Public Property OfficeImageId As String
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property ShowImage As Boolean

        ''' <summary>What Outlook does when a person clicks the button.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public MustInherit Class RibbonBase
        Inherits Component

        Public Event Load As RibbonUIEventHandler

        Protected Sub New(factory As RibbonFactory)
            Me.Factory = factory
            factory.Ribbons.Add(Me)
        End Sub

        Public ReadOnly Property Factory As RibbonFactory
        Public Property Name As String
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New List(Of RibbonTab)

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Friend Sub RaiseLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Factory.Ribbons.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public MustInherit Class RibbonCollectionBase
        Private ReadOnly mFactory As RibbonFactory
        Private mWindow As Object

        Protected Sub New(factory As RibbonFactory)
            mFactory = factory
        End Sub

        ''' <summary>The ribbon of type T of this collection's window; with no window, the first made.</summary>
        Protected Function GetRibbon(Of T As RibbonBase)() As T
            Dim ribbons As IEnumerable(Of RibbonBase) = If(mWindow Is Nothing, mFactory.Ribbons, mWindow.Ribbons)
            Return ribbons.OfType(Of T)().FirstOrDefault()
        End Function

        Protected Function GetRibbonContextCollection(Of T As RibbonCollectionBase)(window As Object) As T
            Dim collection = CType(Activator.CreateInstance(GetType(T), BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, {mFactory}, Nothing), T)
            collection.mWindow = window
            Return collection
        End Function
    End Class
End Namespace

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(order As Integer)
        End Sub
    End Class

    ''' <summary>
    ''' Loads an add-in into the stand-in Outlook as the VSTO runtime does: its start class made with
    ''' the factory, Initialize, InitializeDataBindings and FinishInitialization (which raises
    ''' Startup); then, for each window, every ribbon class of that window's type, with its Load.
    ''' </summary>
    Public NotInheritable Class AddInRuntime
        Private ReadOnly mApplication As OP.Application
        Private ReadOnly mAddIn As OutlookAddInBase
        Private ReadOnly mRibbonTypes As Type()

        Public Sub New(addIn As Assembly, application As OP.Application)
            mApplication = application
            Dim startClass = addIn.GetTypes().Single(Function(t) t.IsDefined(GetType(StartupObjectAttribute), False))
            mRibbonTypes = addIn.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(RibbonBase)) AndAlso Not t.IsAbstract).ToArray()
            mAddIn = CType(Activator.CreateInstance(startClass, New Factory, Nothing), OutlookAddInBase)
            mAddIn.RunStartup(application)
            AddHandler application.WindowOpened, AddressOf LoadRibbons
            AddHandler application.WindowClosed, AddressOf UnloadRibbons
            LoadRibbons(application.ActiveExplorer)
        End Sub

        Private Sub LoadRibbons(window As Object)
            For Each ribbonType In mRibbonTypes
                Dim ribbon = CType(Activator.CreateInstance(ribbonType), RibbonBase)
                If ribbon.RibbonType = window.RibbonType Then
                    window.Ribbons.Add(ribbon)
                    ribbon.RaiseLoad()
                Else
                    ribbon.Dispose()
                End If
            Next
        End Sub

        Private Sub UnloadRibbons(window As Object)
            For Each ribbon As RibbonBase In window.Ribbons
                ribbon.Dispose()
            Next
            window.Ribbons.Clear()
        End Sub

        ''' <summary>Outlook closes: the add-in's OnShutdown, then its windows and ribbons go.</summary>
        Public Sub Shutdown()
            mAddIn.RunShutdown()
            mApplication.Quit()
            UnloadRibbons(mApplication.ActiveExplorer)
        End Sub
    End Class
End Namespace
