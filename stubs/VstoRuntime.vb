' Stand-in for the VSTO runtime (Microsoft.Office.Tools, Microsoft.VisualStudio.Tools), which only
' the Office host provides. It runs an add-in's life cycle when the host calls IOfficeEntryPoint;
' there is no data cache, task pane, ribbon or form region here.
Namespace Microsoft.VisualStudio.Tools.Office

    ' The host's way into the add-in: it hands over the host's Application, then starts and ends it.
    Public Interface IOfficeEntryPoint
        Sub Initialize(ByVal hostApplication As Object)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface

End Namespace

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(ByVal index As Integer)
        End Sub
    End Class

    ' The cached data of a document; an add-in here has none.
    Public Interface IDataHost
        ReadOnly Property IsCacheInitialized() As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal memberName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal memberName As String)
        Function IsCached(ByVal hostItem As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal memberName As String) As Boolean
    End Interface

End Namespace

Namespace Microsoft.Office.Tools

    Public Class CustomTaskPaneCollection
        Public Sub New(ByVal itemProvider As Object, ByVal hostContext As Object, ByVal name As String, ByVal container As Object, ByVal containerName As String)
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Class RibbonReadOnlyCollection
        ' A window here has no ribbons, so its collection is a new, empty one.
        Protected Function GetRibbonContextCollection(Of T As {RibbonReadOnlyCollection, New})(ByVal window As Object) As T
            Return New T
        End Function
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Outlook

    Public Interface IFormRegion
    End Interface

    ' The form regions of a window; there are none here.
    Public Class FormRegionReadOnlyCollection
        Public Sub New()
        End Sub

        Public Sub New(ByVal list As IList(Of IFormRegion))
        End Sub
    End Class

    Public Class OutlookAddIn
        Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Private _hostApplication As Object

        Public Sub New(ByVal primaryCookie As String, ByVal identifier As String)
        End Sub

        Private Sub InitializeEntryPoint(ByVal hostApplication As Object) Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.Initialize
            _hostApplication = hostApplication
            Initialize()
        End Sub

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.InitializeDataBindings
        End Sub

        Protected Overridable Sub FinishInitialization() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.FinishInitialization
            OnStartup()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.OnShutdown
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        ' The one host item of Outlook is its Application.
        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal name As String) As T
            Return CType(_hostApplication, T)
        End Function

        Protected ReadOnly Property DataHost() As Microsoft.VisualStudio.Tools.Applications.Runtime.IDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected ReadOnly Property ItemProvider() As Object
            Get
                Return Nothing
            End Get
        End Property

        Protected ReadOnly Property HostContext() As Object
            Get
                Return Nothing
            End Get
        End Property

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        Public Function GetFormRegions() As IList(Of IFormRegion)
            Return New List(Of IFormRegion)
        End Function

        ' A window here has no form regions, so its collection is a new, empty one.
        Public Function GetFormRegions(Of T As {FormRegionReadOnlyCollection, New})(ByVal window As Object) As T
            Return New T
        End Function
    End Class

End Namespace
