' Stand-in for the VSTO ribbon runtime (VSTO 3 OfficeRibbon and VSTO 4 RibbonBase): Office cannot run here.
Imports System.ComponentModel

Namespace Microsoft.Office.Tools.Ribbon

    Public Enum RibbonControlIdType
        Custom
        Office
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    ' Tabs, groups and controls: designer properties and layout calls (nothing to lay out here).
    Public MustInherit Class RibbonComponent
        Inherits Component
        Public Property Name As String
        Public Property Label As String
        Public Property Visible As Boolean = True
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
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
        Public Event DialogLauncherClick(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
    End Class

    Public MustInherit Class RibbonControl
        Inherits RibbonComponent
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property OfficeImageId As String
        Public Property Image As System.Drawing.Image
        Public Property ShowImage As Boolean
        Public Event Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        ' What Office does when the user clicks the control.
        Public Overridable Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs())
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Overrides Sub PerformClick()
            Checked = Not Checked
            MyBase.PerformClick()
        End Sub
    End Class

    Public Interface IRibbonExtension
    End Interface

    ' VSTO 4 ribbon base; the VSTO 3 OfficeRibbon below is the same thing without a factory.
    Public Class RibbonBase
        Inherits Component
        Implements IRibbonExtension
        Public Sub New(ByVal factory As RibbonFactory)
            Me.Factory = factory
        End Sub
        Public ReadOnly Property Factory As RibbonFactory
        Public Property Name As String
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Event Load(ByVal sender As Object, ByVal e As RibbonUIEventArgs)
        ' What Office does when it first shows the ribbon.
        Public Sub PerformLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs())
        End Sub
    End Class

    Public Class OfficeRibbon
        Inherits RibbonBase
        Public Sub New()
            MyBase.New(Nothing)
        End Sub
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub
    End Class

    ' Creates the controls (VSTO 4) and keeps the ribbons handed to Office through a ribbon manager.
    Public Class RibbonFactory
        Friend ReadOnly Ribbons As New List(Of IRibbonExtension)
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab()
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup()
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton()
        End Function
        Public Function CreateRibbonManager(ByVal ribbons As IRibbonExtension()) As Microsoft.Office.Core.IRibbonExtensibility
            Me.Ribbons.AddRange(ribbons)
            Return New RibbonManager(ribbons)
        End Function
    End Class

    ' What Office receives from the add-in: the ribbons it shows.
    Public Class RibbonManager
        Implements Microsoft.Office.Core.IRibbonExtensibility
        Public Sub New(ByVal ribbons As IRibbonExtension())
            Me.Ribbons = ribbons
        End Sub
        Public ReadOnly Property Ribbons As IRibbonExtension()
    End Class

    Public Class RibbonReadOnlyCollection
        Private ReadOnly factory As RibbonFactory
        ' VSTO 3: the ribbons the add-in's CreateRibbonObjects returned.
        Public Sub New()
            Me.New(AddIn.OfficeRibbonFactory)
        End Sub
        ' VSTO 4: the ribbons handed to Office through this factory's ribbon manager.
        Public Sub New(ByVal factory As RibbonFactory)
            Me.factory = factory
        End Sub
        Public Function GetRibbon(Of T)() As T
            Return factory.Ribbons.OfType(Of T)().FirstOrDefault()
        End Function
    End Class

End Namespace

Namespace Microsoft.Office.Core
    Public Interface IRibbonExtensibility
    End Interface
End Namespace
