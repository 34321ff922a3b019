Partial Module Eindredactie

    ''' <summary>
    ''' Removes every hyperlink of the active document; the linked text stays.
    ''' </summary>
    Public Sub HyperlinksVerwijderen()
        Dim links = Globals.ThisAddIn.Application.ActiveDocument.Hyperlinks
        For i As Integer = links.Count To 1 Step -1
            links(i).Delete()
        Next
    End Sub

End Module
