' Keeps shared, set-once references to the add-in and the Word application factory, and builds the
' ribbon collection from that factory on first read, caching it afterwards.
Option Strict On
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class Globals
    ''' <summary>
    ''' The private constructor stops anything from creating an instance, so every member is used
    ''' through the class itself.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal Value As ThisAddIn)
            ' Set-once rule: a second assignment throws NotSupportedException, while assigning
            ' Nothing to an empty slot leaves it open for a later assignment.
            If _ThisAddIn Is Nothing Then
                _ThisAddIn = Value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property
    Private Shared _ThisAddIn As ThisAddIn

    Friend Shared Property Factory() As Microsoft.Office.Tools.Word.ApplicationFactory
        Get
            Return _factory
        End Get
        Set(ByVal Value As Microsoft.Office.Tools.Word.ApplicationFactory)
            If _factory Is Nothing Then
                _factory = Value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property
    Private Shared _factory As Microsoft.Office.Tools.Word.ApplicationFactory

    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            If _ThisRibbonCollection Is Nothing Then
                ' Factory must be set before Ribbons is first read; otherwise this line
                ' dereferences Nothing and throws.
                _ThisRibbonCollection = New ThisRibbonCollection(_factory.GetRibbonFactory())
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
    Private Shared _ThisRibbonCollection As ThisRibbonCollection
End Class
