Option Strict On
Option Explicit On

Imports Microsoft.VisualStudio.Tools.Applications.Runtime


Friend NotInheritable Class Globals
    
    Private Shared _ThisAddIn As ThisAddIn
    
    Private Shared _ThisRibbonCollection As ThisRibbonCollection
    
    Private Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''Returns the object that represents this add-in in the host application.
    '''</summary>
    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set
            If (_ThisAddIn Is Nothing) Then
                _ThisAddIn = value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property
    
    '''<summary>
    '''Returns the object that represents the ribbon extensibility object in the host document.
    '''</summary>
    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            If (_ThisRibbonCollection Is Nothing) Then
                _ThisRibbonCollection = New ThisRibbonCollection()
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
End Class
