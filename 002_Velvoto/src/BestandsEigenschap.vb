' Writes to the built-in and custom document properties of whichever Word document is active. Each
' public method first reloads the active document into the shared doc field, so the methods can be
' called in any order. Comment text always gets ", op" plus the current short date and "om" plus
' the short time appended. Comments and keywords can be appended to or overwritten, and a custom
' property stores a date.
Imports Microsoft.Office.Interop
Module BestandsEigenschap
    ''' <summary>
    ''' Shared by all methods and replaced on every call, so it only holds the document of the most
    ''' recent call.
    ''' </summary>
    Dim doc As Word.Document

    Public Sub CommentToevoegen(ByVal BoodschapParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        With doc.BuiltInDocumentProperties 'alle ingebouwde eigenschappen die word kan bijhouden
            If .Item(Word.WdBuiltInProperty.wdPropertyComments).Value IsNot Nothing Then
                Dim comment As String = .Item(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString
                ' A non-empty existing comment gets a line break before the new entry, so with "A,
                ' op …" stored and "B" passed, the result is "A, op …", a newline, then "B, op …
                ' om …".
                If comment <> String.Empty Then
                    BoodschapParam = String.Format("{0}{1}, op {2} om {3}", Environment.NewLine, BoodschapParam, DateTime.Now.ToShortDateString, DateTime.Now.ToShortTimeString)
                Else
                    BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, DateTime.Now.ToShortDateString, DateTime.Now.ToShortTimeString)
                End If
                .Item(Word.WdBuiltInProperty.wdPropertyComments).Value &= BoodschapParam
            Else
                BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, DateTime.Now.ToShortDateString, DateTime.Now.ToShortTimeString)
                doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).value = BoodschapParam
            End If
        End With
    End Sub
    Public Sub CommentSchrijven(ByVal BoodschapParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        ' Unlike CommentToevoegen, this replaces any earlier comments instead of adding to them.
        BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, DateTime.Now.ToShortDateString, DateTime.Now.ToShortTimeString)
        With doc.BuiltInDocumentProperties
            .Item(Word.WdBuiltInProperty.wdPropertyComments).value = BoodschapParam
        End With
    End Sub

    Public Sub TrefwoordToevoegen(ByVal WoordParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        With doc.BuiltInDocumentProperties
            ' Keywords are separated by "; ", and the first is written alone with no separator. CStr
            ' gives Nothing for a property with no value yet, which equals String.Empty.
            If CStr(.Item(Word.WdBuiltInProperty.wdPropertyKeywords).value) <> String.Empty Then
                .Item(Word.WdBuiltInProperty.wdPropertyKeywords).value &= "; " & WoordParam
            Else
                doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).value = WoordParam
            End If
        End With
    End Sub


    Public Sub CustomPropertyToevoegen(ByVal NaamParam As String, ByVal DatumParam As Date)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        With CType(doc.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties)
            ' The value is stored with the date type and is not linked to document content.
            .Add(NaamParam, False, Microsoft.Office.Core.MsoDocProperties.msoPropertyTypeDate, DatumParam)
        End With
    End Sub

End Module
