' Writes metadata into the Word document that is active when each routine is called.
' CommentToevoegen appends to the built-in Comments property and CommentSchrijven replaces it, and
' both add the suffix ", op <short date> om <short time>" taken from the current clock.
' TrefwoordToevoegen extends the Keywords property, and the two CustomPropertyToevoegen overloads
' add a custom property. Each routine first reloads the active document into the module-level doc
' field, so that field only ever holds the document the latest call used.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Module BestandsEigenschap

    Dim doc As Word.Document

    Sub CommentToevoegen(ByVal BoodschapParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        ' Inhoud van comment bestandseigenschap uitlezen en eventueel overschrijven.
        If doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value IsNot Nothing Then
            Dim Boodschap As String = doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString()
            If Boodschap <> String.Empty Then
                ' With existing text "A" and parameter "B", the leading newline puts the new entry
                ' on its own line: "A", newline, "B, op <date> om <time>".
                BoodschapParam = String.Format("{0}{1}, op {2} om {3}", Environment.NewLine, BoodschapParam, Date.Now.ToShortDateString(), Date.Now.ToShortTimeString())
            Else
                ' A property that exists but holds an empty string gets no leading newline, so the
                ' first entry does not start with a blank line.
                BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, Date.Now.ToShortDateString(), Date.Now.ToShortTimeString())
            End If

            doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).value &= BoodschapParam
        Else
            BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, Date.Now.ToShortDateString(), Date.Now.ToShortTimeString())
            doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).value = BoodschapParam
        End If

    End Sub

    ''' <summary>
    ''' Unlike CommentToevoegen, any earlier comment text is discarded and only the new stamped
    ''' message remains.
    ''' </summary>
    Sub CommentSchrijven(ByVal BoodschapParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument

        BoodschapParam = String.Format("{0}, op {1} om {2}", BoodschapParam, Date.Now.ToShortDateString(), Date.Now.ToShortTimeString())
        doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).value = BoodschapParam
    End Sub

    Sub TrefwoordToevoegen(ByVal WoordParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument
        ' CStr gives Nothing for a property with no value yet, which equals String.Empty.
        If CStr(doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).value) <> String.Empty Then
            ' Keywords are joined with "; ", so adding "x" and then "y" gives "x; y". Duplicate
            ' words are not checked for.
            doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).value &= "; " & WoordParam
        Else
            doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).value = WoordParam
        End If
    End Sub

    Sub CustomPropertyToevoegen(ByVal NaamParam As String, ByVal DatumParam As Date)
        doc = Globals.ThisAddIn.Application.ActiveDocument

        ' Toevoegen van variabele.
        Dim CstProp As DocumentProperties = doc.CustomDocumentProperties
        ' The overload is chosen by argument type: a Date is stored as a date property, a String
        ' as a text property, and both are unlinked (False) from document content.
        CstProp.Add(NaamParam, False, MsoDocProperties.msoPropertyTypeDate, DatumParam)
    End Sub

    Sub CustomPropertyToevoegen(ByVal NaamParam As String, ByVal WaardeParam As String)
        doc = Globals.ThisAddIn.Application.ActiveDocument

        Dim CstProp As DocumentProperties = doc.CustomDocumentProperties
        CstProp.Add(NaamParam, False, MsoDocProperties.msoPropertyTypeString, WaardeParam)
    End Sub

End Module
