''' <summary>
''' A typed read-only ribbon collection: Ribbon1 returns the EindredactieRibbon that GetRibbon finds
''' in the collection.
''' </summary>
<System.Diagnostics.DebuggerNonUserCode(), _
 System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonReadOnlyCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property Ribbon1() As EindredactieRibbon
        Get
            Return Me.GetRibbon(Of EindredactieRibbon)()
        End Get
    End Property
End Class
