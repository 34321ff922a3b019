' Prepares the headings of the active Word document for annotation. It first strips old title
' markers and tidies the spacing around them, using document-wide replace-all runs. It then walks
' from heading to heading with Word's browser and annotates each line according to its heading
' level. Both methods drive the one Selection captured at construction, so every step moves that
' shared cursor. Headings outside levels 1 to 4 are marked as unsupported and reported at the end.
Imports Microsoft.Office.Interop

Partial Public Class Documentopmaak
    Private ReadOnly doc As Microsoft.Office.Interop.Word.Document
    Private ReadOnly selectie As Microsoft.Office.Interop.Word.Selection

    Public Sub New()
        MyBase.New()

        ' This needs an open document, and the document and selection are fixed once, when the
        ' object is created.
        doc = Globals.ThisAddIn.Application.ActiveDocument
        selectie = Globals.ThisAddIn.Application.Selection
    End Sub

    Public Sub TitelsAnnoteren()
        Dim eerste As Boolean
        Dim problemen As Boolean
        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)

        LettertypeLayOutAanwijzingenInstellen()
        TitelmarkeringenOpruimen()

        'bladeren naar eerste kopstijl
        Globals.ThisAddIn.Application.Browser.Target = Microsoft.Office.Interop.Word.WdBrowseTarget.wdBrowseHeading
        ' Browsing backwards from the start of the story leaves the selection on the first line,
        ' which need not be a heading. That is why eerste exempts only that line from the
        ' unsupported-style warning.
        Globals.ThisAddIn.Application.Browser.Previous()

        ' Extending from the line end back to the line start makes selectie.Text the whole line,
        ' which both the loop test and the style checks read.
        selectie.EndKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine)
        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Extend:=Microsoft.Office.Interop.Word.WdMovementType.wdExtend)
        eerste = True
        ' The walk stops only when the selected line's last character is '>'. The style checks
        ' compare Word's Dutch heading names, including the linked ' Char' character styles that
        ' apply when the selection sits inside heading text.
        While Strings.Right(selectie.Text, 1) <> ">"
            If selectie.Style.ToString = "Kop 1" Or selectie.Style.ToString = "Kop 1 Char" Then
                SelectieAnnoteren("titel 1")
            ElseIf selectie.Style.ToString = "Kop 2" Or selectie.Style.ToString = "Kop 2 Char" Then
                SelectieAnnoteren("titel 2")
            ElseIf selectie.Style.ToString = "Kop 3" Or selectie.Style.ToString = "Kop 3 Char" Then
                SelectieAnnoteren("titel 3")
            ElseIf selectie.Style.ToString = "Kop 4" Or selectie.Style.ToString = "Kop 4 Char" Then
                SelectieAnnoteren("titel 4")
            ElseIf (Not eerste) Then
                SelectieAnnoteren("niet ondersteunde kopstijl")
                problemen = True
            End If
            Globals.ThisAddIn.Application.Browser.Next()
            eerste = False
            selectie.EndKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine)
            selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Extend:=Microsoft.Office.Interop.Word.WdMovementType.wdExtend)
        End While

        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)
        If problemen Then
            MsgBox("Probleem: het document bevat niet-ondersteunde kopstijlen! Maak je onderverdeling minder ingewikkeld, of zet zelf de lay-outaanwijzingen. Er staat nu '</niet ondersteunde kopstijl>' bij, dus met Ctrl-F kun je dat zoeken.")
            ' Loading the search text and the clipboard with the marker lets the user go straight
            ' to the first problem line.
            selectie.Find.Text = "</niet ondersteunde kopstijl>"
            System.Windows.Forms.Clipboard.SetText("</niet ondersteunde kopstijl>")
        Else
            MsgBox("All done!")
        End If
    End Sub

    Private Sub TitelmarkeringenOpruimen()
        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)

        'titelmarkeringen opruimen
        selectie.Find.ClearFormatting()
        selectie.Find.Replacement.ClearFormatting()
        ' These options stay on the shared Find object, so later With blocks change only the
        ' search and replacement texts. With wdFindContinue, ReplaceAll covers the whole document
        ' wherever the cursor starts.
        With selectie.Find
            .Text = "^p<<tussentitel>>"
            .Replacement.Text = "^p"
            .Forward = True
            .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindContinue
            .Format = False
            .MatchCase = False
            .MatchWholeWord = False
            .MatchWildcards = False
            .MatchSoundsLike = False
            .MatchAllWordForms = False
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        With selectie.Find
            .Text = "^p<<titel>>"
            .Replacement.Text = "^p"
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        'lelijkheden
        With selectie.Find
            ' This removes one space directly after each paragraph mark.
            .Text = "^p "
            .Replacement.Text = "^p"
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        With selectie.Find
            ' These three runs split an end-title marker from a following '<<' marker separated by
            ' zero, one or two spaces. For example, '<<einde titel>> <<titel>>' becomes two
            ' paragraphs.
            .Text = "<<einde titel>><<"
            .Replacement.Text = "<<einde titel>>^p<<"
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        With selectie.Find
            .Text = "<<einde titel>> <<"
            .Replacement.Text = "<<einde titel>>^p<<"
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

        With selectie.Find
            .Text = "<<einde titel>>  <<"
            .Replacement.Text = "<<einde titel>>^p<<"
        End With
        selectie.Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
        ' The cursor goes back to the start because TitelsAnnoteren begins its heading walk from
        ' there.
        selectie.HomeKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)
    End Sub

End Class
