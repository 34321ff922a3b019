' The host's part of VSTO, free of UI: creates the add-in, starts it and gets its ribbons as Office does.
Imports System.Reflection
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Office

Public Class AddInStarter
    Public ReadOnly Property AddIn As AddInBase
    Public ReadOnly Property Application As Microsoft.Office.Interop.Word.Application
    Public ReadOnly Property Ribbons As New List(Of RibbonBase)
    ' Exceptions from the ribbons' Load: Office reports them and goes on.
    Public ReadOnly Property LoadErrors As New List(Of Exception)

    ' Creates Velvoto.ThisAddIn (VSTO 4: with the factory; VSTO 3: without), starts it, then loads its ribbons.
    Public Shared Function Start(ByVal addIn As Assembly, ByVal app As Microsoft.Office.Interop.Word.Application) As AddInStarter
        Return New AddInStarter(addIn, app)
    End Function

    Private Sub New(ByVal addInAssembly As Assembly, ByVal app As Microsoft.Office.Interop.Word.Application)
        Application = app
        ' As VSTO does, the add-in's folder serves the assemblies it brings along.
        Dim folder = IO.Path.GetDirectoryName(addInAssembly.Location)
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(sender, e)
                Dim file = IO.Path.Combine(folder, New AssemblyName(e.Name).Name & ".dll")
                Return If(IO.File.Exists(file), Assembly.LoadFrom(file), Nothing)
            End Function
        ' Mono's settings provider saves a setting that still has its default value as empty: give
        ' each user setting its own value once, so that a Save writes the value.
        Dim settings = addInAssembly.GetType("Velvoto.MySettings")
        If settings IsNot Nothing Then
            Dim values = CType(settings.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
            For Each p As Configuration.SettingsProperty In values.Properties
                If p.Attributes.ContainsKey(GetType(Configuration.UserScopedSettingAttribute)) Then values(p.Name) = values(p.Name)
            Next
        End If
        Dim context As New HostContext(app)
        Dim type = addInAssembly.GetType("Velvoto.ThisAddIn", True)
        If type.GetConstructor({GetType(Microsoft.Office.Tools.Word.ApplicationFactory), GetType(IServiceProvider)}) IsNot Nothing Then
            AddIn = CType(Activator.CreateInstance(type, New Microsoft.Office.Tools.Word.ApplicationFactory(), context), AddInBase)
        Else
            AddIn = CType(Activator.CreateInstance(type), AddInBase)
        End If
        Dim entry = CType(AddIn, IOfficeEntryPoint)
        entry.Initialize(context)
        entry.InitializeDataBindings()
        ' Office asks for the ribbon before the add-in's Startup runs.
        Dim manager = TryCast(AddIn.RequestService(GetType(Microsoft.Office.Core.IRibbonExtensibility).GUID), RibbonManager)
        If manager IsNot Nothing Then Ribbons.AddRange(manager.Ribbons.OfType(Of RibbonBase)())
        entry.FinishInitialization()
        For Each r As RibbonBase In Ribbons
            Try
                r.PerformLoad()
            Catch ex As Exception
                LoadErrors.Add(ex)
            End Try
        Next
    End Sub

    ' The ribbon control, group or tab held in the ribbon's field of that name.
    Public Function Control(ByVal name As String) As RibbonComponent
        Const flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        For Each r As RibbonBase In Ribbons
            Dim p = r.GetType().GetProperty(name, flags)
            If p IsNot Nothing Then Return CType(p.GetValue(r), RibbonComponent)
            Dim f = r.GetType().GetField(name, flags)
            If f IsNot Nothing Then Return CType(f.GetValue(r), RibbonComponent)
        Next
        Throw New ArgumentException("Geen ribbonelement met de naam " & name & ".")
    End Function

    ' Visible itself, in a visible group of a visible tab.
    Public Function IsVisible(ByVal name As String) As Boolean
        Dim c = Control(name)
        For Each t As RibbonTab In Ribbons.SelectMany(Function(r) r.Tabs)
            If t Is c Then Return t.Visible
            For Each g In t.Groups
                If g Is c OrElse g.Items.Contains(TryCast(c, RibbonControl)) Then Return t.Visible AndAlso g.Visible AndAlso c.Visible
            Next
        Next
        Return False
    End Function

    Public Sub Click(ByVal name As String)
        If Not IsVisible(name) Then Throw New InvalidOperationException(name & " is niet zichtbaar.")
        CType(Control(name), RibbonControl).PerformClick()
    End Sub

    Public Sub Shutdown()
        AddIn.PerformShutdown()
    End Sub
End Class

' What the add-in gets as host context: it serves the Word application as host item.
Friend Class HostContext
    Implements IServiceProvider
    Private ReadOnly app As Microsoft.Office.Interop.Word.Application
    Public Sub New(ByVal app As Microsoft.Office.Interop.Word.Application)
        Me.app = app
    End Sub
    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        Return If(serviceType.IsInstanceOfType(app), app, Nothing)
    End Function
End Class
