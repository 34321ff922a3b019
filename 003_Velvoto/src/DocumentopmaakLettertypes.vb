Partial Public Class Documentopmaak

    ''' <summary>
    ''' Sets the body font on the style "Standaard" and the heading font on "Kop 1" to "Kop 4".
    ''' A size of 0 leaves that style's size as it is.
    ''' </summary>
    Public Sub LettertypesInstellen(ByVal TekstlettertypeParam As String, ByVal TitellettertypeParam As String, Optional ByVal TekstgrootteParam As Integer = 0, Optional ByVal TitelgrootteParam As Integer = 0)
        With doc.Styles("Standaard").Font
            .Name = TekstlettertypeParam
            If TekstgrootteParam > 0 Then .Size = TekstgrootteParam
        End With
        For niveau As Integer = 1 To 4
            With doc.Styles("Kop " & niveau).Font
                .Name = TitellettertypeParam
                If TitelgrootteParam > 0 Then .Size = TitelgrootteParam
            End With
        Next
    End Sub

    ''' <summary>
    ''' Gives every layout code (text between "&lt;" and "&gt;") the given font and size; without
    ''' them, the font and size of the style "Standaard".
    ''' </summary>
    Public Sub LettertypeLayOutAanwijzingenInstellen(Optional ByVal LettertypeParam As String = "", Optional ByVal GrootteParam As Integer = 0)
        If LettertypeParam = "" Then LettertypeParam = doc.Styles("Standaard").Font.Name
        If GrootteParam = 0 Then GrootteParam = CInt(doc.Styles("Standaard").Font.Size)
        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)
        selectie.Find.ClearFormatting()
        selectie.Find.Replacement.ClearFormatting()
        selectie.Find.Replacement.Font.Name = LettertypeParam
        selectie.Find.Replacement.Font.Size = GrootteParam
        With selectie.Find
            .Text = "(\<[!\>]@\>)"
            .Replacement.Text = "\1"
            .Forward = True
            .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindContinue
            .MatchWildcards = True
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
        selectie.Find.MatchWildcards = False
        selectie.Find.Replacement.ClearFormatting()
    End Sub

    ''' <summary>
    ''' Puts "&lt;code&gt;" before and "&lt;/code&gt;" after the selected heading line; the selection
    ''' then ends with "&gt;".
    ''' </summary>
    Private Sub SelectieAnnoteren(ByVal CodeParam As String)
        selectie.InsertBefore("<" & CodeParam & ">")
        selectie.InsertAfter("</" & CodeParam & ">")
    End Sub

End Class
