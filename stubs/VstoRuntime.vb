' Stand-in for the VSTO runtime that loads an Outlook add-in: the host hands in its Application
' through IOfficeEntryPoint, and the add-in gets it back with GetHostItem.
Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    <AttributeUsage(AttributeTargets.Class)> _
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(ByVal index As Integer)
        End Sub
    End Class

    Public Interface IHostItemProvider
        Function GetHostObject(ByVal primaryType As Type, ByVal primaryCookie As String) As Object
    End Interface
End Namespace

Namespace Microsoft.VisualStudio.Tools.Office

    ''' <summary>The calls the host makes on the add-in, in this order.</summary>
    Public Interface IOfficeEntryPoint
        Sub Initialize(ByVal hostContext As Object)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface
End Namespace

Namespace Microsoft.Office.Tools

    Public Class CustomTaskPaneCollection
        Implements IDisposable

        ''' <summary>
        ''' The constructor, BeginInit, EndInit and Dispose do nothing, and the collection holds no
        ''' panes, so no task pane is ever shown; the VSTO collection adds each pane created to the
        ''' host's windows.
        ''' </summary>
        Public Sub New(ByVal itemProvider As Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider, ByVal hostContext As Object, ByVal primaryCookie As String, ByVal container As Object, ByVal identifier As String)
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Class RibbonReadOnlyCollection

        ''' <summary>The stand-in host has no ribbons: each window gets an empty collection.</summary>
        Protected Function GetRibbonContextCollection(Of T As {RibbonReadOnlyCollection, New})(ByVal context As Object) As T
            Return New T()
        End Function
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Outlook

    Public Interface IFormRegion
    End Interface

    ''' <summary>The stand-in host has no form regions.</summary>
    Public Class FormRegionReadOnlyCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal list As IList(Of IFormRegion))
        End Sub
    End Class

    Public MustInherit Class OutlookAddIn
        Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint, Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider

        Private hostApplication As Object

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(ByVal primaryCookie As String, ByVal identifier As String)
        End Sub

        Protected ReadOnly Property ItemProvider() As Object
            Get
                Return Me
            End Get
        End Property

        Protected ReadOnly Property HostContext() As Object
            Get
                Return hostApplication
            End Get
        End Property

        ''' <summary>Outlook add-ins cache no data, so there is no data host.</summary>
        Protected ReadOnly Property DataHost() As Object
            Get
                Return Nothing
            End Get
        End Property

        Private Function GetHostObject(ByVal primaryType As Type, ByVal primaryCookie As String) As Object Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider.GetHostObject
            If primaryType.IsInstanceOfType(hostApplication) Then Return hostApplication
            Return Nothing
        End Function

        Protected Function GetHostItem(Of T)(ByVal primaryType As Type, ByVal primaryCookie As String) As T
            Return CType(CType(ItemProvider, Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider).GetHostObject(primaryType, primaryCookie), T)
        End Function

        Public Function GetFormRegions() As IList(Of IFormRegion)
            Return New List(Of IFormRegion)
        End Function

        Public Function GetFormRegions(Of T As {FormRegionReadOnlyCollection, New})(ByVal window As Object) As T
            Return New T()
        End Function

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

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
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Private Sub EntryInitialize(ByVal hostContext As Object) Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.Initialize
            hostApplication = hostContext
            Initialize()
        End Sub

        Private Sub EntryInitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub

        Private Sub EntryFinishInitialization() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub

        Private Sub EntryOnShutdown() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.OnShutdown
            OnShutdown()
        End Sub
    End Class
End Namespace
