' Stand-in for the VSTO add-in runtime (VSTO 3 AddIn, VSTO 4 AddInBase): Office cannot run here.
Imports System.ComponentModel
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.VisualStudio.Tools.Office

Namespace Microsoft.Office.Tools

    ' VSTO 4 base. The host starts it through IOfficeEntryPoint and asks it for its ribbons with RequestService.
    Public Class AddInBase
        Implements IOfficeEntryPoint
        Private context As IServiceProvider

        Public Sub New(ByVal factory As Microsoft.Office.Tools.Word.ApplicationFactory, ByVal serviceProvider As IServiceProvider, ByVal primaryCookie As String, ByVal identifier As String)
            context = serviceProvider
        End Sub

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected ReadOnly Property HostContext As IServiceProvider
            Get
                Return context
            End Get
        End Property
        ' The host context also serves the host items.
        Protected ReadOnly Property ItemProvider As IServiceProvider
            Get
                Return context
            End Get
        End Property
        ' An application add-in has no document cache.
        Protected ReadOnly Property DataHost As ICachedDataProvider
            Get
                Return Nothing
            End Get
        End Property

        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal primaryCookie As String) As T
            Return CType(context.GetService(type), T)
        End Function

        Protected Overridable Sub Initialize()
        End Sub
        Protected Overridable Sub InitializeDataBindings()
        End Sub
        Protected Overridable Sub FinishInitialization()
        End Sub
        Protected Sub BeginInit()
        End Sub
        Protected Sub EndInit()
        End Sub
        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub
        Protected Overridable Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
            Return Nothing
        End Function

        Private Sub EntryInitialize(ByVal hostContext As IServiceProvider) Implements IOfficeEntryPoint.Initialize
            If hostContext IsNot Nothing Then context = hostContext
            Initialize()
        End Sub
        Private Sub EntryInitializeDataBindings() Implements IOfficeEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub
        Private Sub EntryFinishInitialization() Implements IOfficeEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub

        ' What Office asks the add-in for; here only the ribbon (IRibbonExtensibility).
        Public Function RequestService(ByVal serviceGuid As Guid) As Object
            If serviceGuid = GetType(Microsoft.Office.Core.IRibbonExtensibility).GUID Then Return CreateRibbonExtensibilityObject()
            Return Nothing
        End Function
        ' What Office does when it unloads the add-in.
        Public Sub PerformShutdown()
            OnShutdown()
        End Sub
    End Class

    ' VSTO 3 base: its ribbons come from CreateRibbonObjects.
    Public Class AddIn
        Inherits AddInBase
        Friend Shared ReadOnly OfficeRibbonFactory As New RibbonFactory()

        Public Sub New(ByVal primaryCookie As String, ByVal identifier As String)
            MyBase.New(Nothing, Nothing, primaryCookie, identifier)
        End Sub

        Protected Overridable Function CreateRibbonObjects() As OfficeRibbon()
            Return New OfficeRibbon() {}
        End Function

        Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
            Return OfficeRibbonFactory.CreateRibbonManager(CreateRibbonObjects())
        End Function
    End Class

    ' No task panes are added by the add-ins.
    Public Class CustomTaskPaneCollection
        Inherits Component
        Public Sub New(ByVal itemProvider As IServiceProvider, ByVal hostContext As IServiceProvider, ByVal primaryCookie As String, ByVal container As Object, ByVal identifier As String)
        End Sub
        Public Sub BeginInit()
        End Sub
        Public Sub EndInit()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Word
    Public Class ApplicationFactory
        Private ReadOnly ribbonFactory As New RibbonFactory()
        Public Function GetRibbonFactory() As RibbonFactory
            Return ribbonFactory
        End Function
    End Class
End Namespace

Namespace Microsoft.VisualStudio.Tools.Office
    Public Interface IOfficeEntryPoint
        Sub Initialize(ByVal hostContext As IServiceProvider)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
    End Interface
End Namespace

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute
        Public Sub New(ByVal index As Integer)
        End Sub
    End Class

    Public Interface ICachedDataProvider
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal memberName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal memberName As String)
        Function IsCached(ByVal hostItem As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal memberName As String) As Boolean
    End Interface
End Namespace
