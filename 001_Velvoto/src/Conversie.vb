' Rewrites the user's current Word selection into red `<...>` layout codes and editorial
' house-style forms: marked passages, hyphenated lists, frames, reordered phrases, phone numbers
' and review comments. The constructor captures the application's selection once and deselects a
' trailing space. It then rejects an empty selection, so each public method works on that same
' Selection object and moves it as it goes. The marker methods follow one pattern: collapse the
' selection, type an opening code through CodeInvoegen, move the cursor by a character or
' paragraph count, and type the closing code. Those counts are always read before any code is
' typed. The text rewrites read the selected text, rebuild it with string functions and assign it
' back, often followed by a switch to sentence case.
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Public Class Conversie
    ''' <summary>
    ''' The application's selection, taken once in the constructor; every method reads and moves
    ''' this same object, so a second call on one instance starts wherever the previous call left
    ''' the cursor.
    ''' </summary>
    Private ReadOnly selectie As Word.Selection

    Public Sub New()
        selectie = Globals.ThisAddIn.Application.Selection
        ' A trailing space is deselected with a one-character leftward extend before validation
        ' runs.
        If Right(selectie.Text, 1) = Chr(32) Or Right(selectie.Text, 1) = vbCrLf Then
            selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdExtend)
        End If
        SelectieValideren()
    End Sub

    ' Parametriseerbaar invoegen van aanwijzing
    Public Sub AanwijzingInvoegen(ByVal LayOutAanwijzingParam As String)
        ' isAparteRegel decides whether both codes go on their own lines: it is True only when the
        ' selection ends in a line-break character and spans more than one sentence, so a single
        ' sentence with its paragraph mark still gets inline codes.
        Dim isAparteRegel As Boolean
        Dim deltaKarakterPositie As Integer

        If (Right(selectie.Text, 1) = Chr(10) Or Right(selectie.Text, 1) = Chr(13)) AndAlso
            selectie.Sentences.Count > 1 Then
            isAparteRegel = True
        Else
            isAparteRegel = False
        End If

        If Not isAparteRegel Then
            RegeleindeDeselecteren()
        End If

        ' The character count is stored before the selection collapses; after the opening code is
        ' typed, the cursor moves right by exactly this many characters to reach the end of the
        ' original text. Example: selecting "kop" with parameter "vet" gives "<vet>kop<einde
        ' vet>".
        deltaKarakterPositie = selectie.Characters.Count
        ' Moving left without extend collapses the selection to its start, so the opening code is
        ' typed in front of the text instead of replacing it.
        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
        CodeInvoegen(LayOutAanwijzingParam, isAparteRegel)
        selectie.MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=deltaKarakterPositie)
        CodeInvoegen("einde " & LayOutAanwijzingParam, isAparteRegel)
    End Sub



    ' ul opsomming onder redactionele spelregels
    Public Sub OpsommingsTekensConverteren()
        Dim i As Integer, aantalItems As Integer
        selectie.Range.Case = WdCharacterCase.wdTitleSentence
        ' The item count must be read before RemoveNumbers, because afterwards the paragraphs are
        ' no longer numbered items.
        aantalItems = selectie.Range.ListFormat.CountNumberedItems()
        selectie.Range.ListFormat.RemoveNumbers()
        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
        CodeInvoegen("opsomming", True)
        ' Each pass types "- " at the start of one item and steps to the start of the next
        ' paragraph, so the closing code lands just below the last item; with zero counted items
        ' the two codes end up on consecutive lines.
        For i = 1 To aantalItems
            With selectie
                .TypeText("- ")
                .MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1)
                .HomeKey(Unit:=Word.WdUnits.wdLine)
            End With
        Next
        CodeInvoegen("einde opsomming", True)
    End Sub


    ' ol opsomming onder redactionele spelregels
    Public Sub OpsommingsNummersConverteren()
        Dim aantalRegelsOpsomming As Integer
        selectie.Range.Case = WdCharacterCase.wdTitleSentence
        aantalRegelsOpsomming = selectie.Range.ListFormat.CountNumberedItems()
        ' ConvertNumbersToText keeps the numbers as ordinary characters, unlike RemoveNumbers in
        ' the bullet variant.
        selectie.Range.ListFormat.ConvertNumbersToText()
        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
        CodeInvoegen("opsomming", True)
        ' One paragraph step per item reaches the paragraph after the list; stepping one character
        ' back then places the cursor at the end of the last item, where a new paragraph is opened
        ' for the closing code.
        While (aantalRegelsOpsomming > 0)
            selectie.MoveDown(Word.WdUnits.wdParagraph)
            aantalRegelsOpsomming -= 1
        End While
        selectie.MoveLeft(Word.WdUnits.wdCharacter, 1)
        selectie.TypeParagraph()
        CodeInvoegen("einde opsomming", True)
        selectie.TypeBackspace()
        selectie.TypeBackspace()
    End Sub


    ' Telefoonnummer naar redactionele spelregels
    Public Sub TelefoonNummerConverteren()
        ' Slashes become hyphens and dots become spaces, e.g. "020/123.45.67" becomes "020-123 45
        ' 67"; each assignment replaces the selected text.
        selectie.Text = Replace(selectie.Text, "/", "-")
        selectie.Text = Replace(selectie.Text, ".", " ")
    End Sub


    ' Tabel en randen van de selectie verwijderen
    Public Sub KaderVerwijderen(Optional ByVal SeparatorParam As Word.WdTableFieldSeparator = Word.WdTableFieldSeparator.wdSeparateByParagraphs)
        ' Only the first table in the selection is converted; cells are separated as
        ' SeparatorParam says, by default one paragraph each.
        If selectie.Tables.Count > 0 Then
            selectie.Tables(1).ConvertToText(SeparatorParam)
        End If

        ' The four outer borders are cleared whether or not a table was found, so a bordered
        ' paragraph is stripped too.
        With selectie
            .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderLeft).LineStyle = Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderRight).LineStyle = Word.WdLineStyle.wdLineStyleNone
        End With
    End Sub


    ' Kader omzetten naar layoutcodes
    Public Sub KaderConverteren()
        ' The paragraph count is taken before the table becomes text, and this count alone sets
        ' how far the closing code lands below the opening one.
        Dim aantalParagrafen As Integer = selectie.Paragraphs.Count

        KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
        ' StartOf collapses the selection to its start so "<kader>" goes on its own line above the
        ' frame's text.
        selectie.StartOf()
        CodeInvoegen("kader", True)
        ' The cursor is at the start of the frame's first paragraph; one step per paragraph lands
        ' on the line after the frame.
        selectie.MoveDown(Word.WdUnits.wdParagraph, aantalParagrafen)
        CodeInvoegen("/kader", True)
    End Sub


    ' Opsomming omzetten naar platte tekst
    Public Sub OpsommingNaarPlatteTekstConverteren()
        selectie.Range.ListFormat.ConvertNumbersToText()
    End Sub


    ' Opmerking bij de selectie invoegen
    Public Sub OpmerkingInvoegen(ByVal TekstParam As String, Optional ByVal UitlegUrl As Uri = Nothing)
        ' The Word comment is anchored to the whole selected range; its text is set first, and a
        ' given link is appended on a new line as "Zie <url>.".
        Dim opmerking As Word.Comment = selectie.Comments.Add(selectie.Range)
        opmerking.Range.Text = TekstParam

        If UitlegUrl IsNot Nothing Then
            opmerking.Range.Text &= Environment.NewLine & "Zie " & UitlegUrl.ToString() & "."
        End If

        selectie.Select()
        selectie.MoveRight(Word.WdUnits.wdWord, 1)
    End Sub


    ' Benoemen en bepunten van Nominaliseringen
    Public Sub NominaliseringOmzetten()
        Dim nominalisering As String(), BestaatUitRestZins As String
        Dim isDoelzin As Boolean
        Dim geconverteerdeNominalisering As String = String.Empty

        ' This check accepts any " van", even at the very end; the split below needs spaces on
        ' both sides and shows the same message when it yields fewer than two parts.
        If InStr(selectie.Text, " van ") <= 0 AndAlso InStr(selectie.Text, " van") <= 0 Then
            MsgBox("Je hebt geen geldige tekst geselecteerd.")
            Exit Sub
        End If
        RegeleindeDeselecteren()

        ' Short route for "het ...eren van": every "eren " becomes "atie " and the leading "het"
        ' becomes "de", e.g. "het installeren van" becomes "de installatie van". This route
        ' returns before the sentence-case step.
        If Left(selectie.Text, 4) = "het " AndAlso InStr(Right(selectie.Text, 9), "eren van") > 0 Then
            selectie.Text = Replace(selectie.Text, "eren ", "atie ")
            selectie.Text = "de" & Right(selectie.Text, Len(selectie.Text) - 3)
            Exit Sub
        Else
            nominalisering = Split(selectie.Text, " van ")
            If nominalisering.Length < 2 Then
                MsgBox("Je hebt geen geldige tekst geselecteerd.")
                Exit Sub
            End If

            ' With more than one " van ", the second and third parts are joined back into the
            ' object phrase.
            If nominalisering.Length > 2 Then
                nominalisering(1) = nominalisering(1) & " van " & nominalisering(2)
            End If

            ' The part before " van " holds the nominalisation; a leading "voor het" or "voor de"
            ' marks a purpose clause, later written as "om ... te".
            BestaatUitRestZins = RTrim(nominalisering(0))

            ' The article check ignores case; then the article is cut off the front, in whatever
            ' case it was written.
            If LCase(Left(BestaatUitRestZins, 4)) = "het " Then
                BestaatUitRestZins = Mid(BestaatUitRestZins, 5)
            ElseIf LCase(Left(BestaatUitRestZins, 9)) = "voor het " Then
                BestaatUitRestZins = Mid(BestaatUitRestZins, 10)
                isDoelzin = True
            ElseIf LCase(Left(BestaatUitRestZins, 8)) = "voor de " Then
                BestaatUitRestZins = Mid(BestaatUitRestZins, 9)
                isDoelzin = True
            ElseIf LCase(Left(BestaatUitRestZins, 3)) = "de " Then
                BestaatUitRestZins = Mid(BestaatUitRestZins, 4)
            End If

            Dim werkwoord As String
            ' Words ending in "ing" get "en" instead, and words ending in "atie" get "eren"; each
            ' word is appended with a leading space, and the double-space Replace below removes
            ' the extra one.
            For Each werkwoord In Split(BestaatUitRestZins)
                If Right(werkwoord, 3) = "ing" Then
                    werkwoord = Left(werkwoord, Len(werkwoord) - 3) & "en"
                ElseIf Right(werkwoord, 4) = "atie" Then
                    werkwoord = Left(werkwoord, Len(werkwoord) - 4) & "eren"
                End If
                geconverteerdeNominalisering += " " & werkwoord
            Next

            ' Example: "voor de uitvoering van het plan" gives "om het plan te uitvoeren", and
            ' without "voor" the result is "het plan uitvoeren"; sentence case then capitalises
            ' the first letter.
            If isDoelzin Then
                selectie.Text = Replace("om " & RTrim(nominalisering(1)) & " te " & geconverteerdeNominalisering, "  ", " ")
            Else
                selectie.Text = Replace(RTrim(nominalisering(1)) & " " & geconverteerdeNominalisering, "  ", " ")
            End If

        End If


        selectie.Range.Case = WdCharacterCase.wdTitleSentence
    End Sub


    ' Omdraaien nevenschikking
    Public Sub NevenschikkingOmdraaien()
        Dim Woordjes As String(), Splitser As String
        ' " en " wins over " of " when both occur.
        If InStr(selectie.Text, " en ") > 0 Then
            Splitser = " en "
        ElseIf InStr(selectie.Text, " of ") > 0 Then
            Splitser = " of "
        Else
            MsgBox("Je hebt geen geldige tekst geselecteerd.")
            Exit Sub
        End If


        ' Only the first conjunction is a split point, so a longer list keeps all its items.
        Woordjes = Split(selectie.Text, Splitser, 2)
        ' The halves swap around the conjunction, e.g. "appels en peren" becomes "peren en appels"
        ' and "a, b en c" becomes "c en a, b".
        selectie.Text = Woordjes(1) & Splitser & Woordjes(0)

    End Sub

    ' Omdraaien van "wat betreft"
    Public Sub WatBetreftHerschikken()
        ' Every " betreft" is removed and one is appended at the end, e.g. "wat betreft de kosten"
        ' becomes "Wat de kosten betreft" after sentence case.
        selectie.Text = Replace(selectie.Text, " betreft", "") & " betreft"
        selectie.Range.Case = WdCharacterCase.wdTitleSentence
    End Sub


    ' Herschikken van het werkwoord
    Public Sub WerkwoordgroepOrdenen()

        ' The words are rebuilt in four passes; each later pass prepends its words, so words from
        ' the last pass end up first.
        Dim Zinsdeel As String() = Split(selectie.Text, " ")
        Dim geordendeWoorden, SrtWerkwd As String
        geordendeWoorden = String.Empty

        ' A matching auxiliary overwrites the whole result, so only the last auxiliary in the
        ' selection is kept, at the very end.
        For Each SrtWerkwd In Zinsdeel
            If SrtWerkwd = "zijn" OrElse
                SrtWerkwd = "hebben" OrElse
                SrtWerkwd = "worden" OrElse
                SrtWerkwd = "ben" OrElse
                SrtWerkwd = "bent" OrElse
                SrtWerkwd = "is" OrElse
                SrtWerkwd = "heb" OrElse
                SrtWerkwd = "hebt" OrElse
                SrtWerkwd = "heeft" Then
                geordendeWoorden = SrtWerkwd
            End If
        Next

        ' Pass two prepends words ending in "en" that start with neither "ge", "be" nor "ver" and
        ' are not auxiliaries.
        For Each SrtWerkwd In Zinsdeel  'Voltooide tegenwoordige werkwoorden laatste deel werkwoord
            If Right(SrtWerkwd, 2) = "en" AndAlso
                Left(SrtWerkwd, 2) <> "ge" AndAlso
                Left(SrtWerkwd, 2) <> "be" AndAlso
                Left(SrtWerkwd, 3) <> "ver" AndAlso
                SrtWerkwd <> "zijn" AndAlso
                SrtWerkwd <> "hebben" AndAlso
                SrtWerkwd <> "worden" AndAlso
                SrtWerkwd <> "ben" AndAlso
                SrtWerkwd <> "bent" AndAlso
                SrtWerkwd <> "is" AndAlso
                SrtWerkwd <> "heb" AndAlso
                SrtWerkwd <> "hebt" AndAlso
                SrtWerkwd <> "heeft" Then
                geordendeWoorden = SrtWerkwd & " " & geordendeWoorden
            End If
        Next

        ' Pass three prepends words ending in neither "en", "t" nor "d" that are not auxiliaries.
        For Each SrtWerkwd In Zinsdeel  'Voltooide verleden werkwoorden eerste deel van het werkwoord
            If Right(SrtWerkwd, 2) <> "en" AndAlso
                Right(SrtWerkwd, 1) <> "t" AndAlso
                Right(SrtWerkwd, 1) <> "d" AndAlso
                SrtWerkwd <> "zijn" AndAlso
                SrtWerkwd <> "ben" AndAlso
                SrtWerkwd <> "bent" AndAlso
                SrtWerkwd <> "is" AndAlso
                SrtWerkwd <> "heb" AndAlso
                SrtWerkwd <> "hebt" AndAlso
                SrtWerkwd <> "heeft" Then
                geordendeWoorden = SrtWerkwd & " " & geordendeWoorden
            End If
        Next


        ' The last pass prepends each word whose text does not yet occur inside the result; the
        ' inner test ends with that same check, so it holds for every such word. Being a substring
        ' search, it also skips a word contained in an already placed one. Example: "heeft
        ' gewerkt" becomes "gewerkt heeft".
        For Each SrtWerkwd In Zinsdeel 'Volledig werkwoord na de rest
            If InStr(geordendeWoorden, SrtWerkwd) <= 0 Then
                If Right(SrtWerkwd, 1) = "t" Or
                    Right(SrtWerkwd, 1) = "d" Or
                    Right(SrtWerkwd, 2) = "en" And
                    (Left(SrtWerkwd, 2) = "ge" Or Left(SrtWerkwd, 3) = "ver") Or
                    Left(SrtWerkwd, 2) = "be" OrElse
                    InStr(geordendeWoorden, SrtWerkwd) <= 0 Then
                    geordendeWoorden = SrtWerkwd & " " & geordendeWoorden
                End If
            End If
        Next

        ' Empty items from repeated spaces leave double spaces, which are collapsed once before
        ' trimming.
        selectie.Text = Trim(Replace(geordendeWoorden, "  ", " "))

    End Sub

#Region "Private operations"

    ' Gegeven layoutcode wordt tussen < > in een karakteropmaak geschreven.
    Private Sub CodeInvoegen(ByVal tekst As String, ByVal isAparteRegel As Boolean)
        ' Red is set before typing and automatic colour afterwards, so only the code characters
        ' are red and later typing is not.
        With selectie
            .Font.Color = Word.WdColor.wdColorRed
            .TypeText(String.Format("<{0}>", tekst))
            .Font.Color = Word.WdColor.wdColorAutomatic
        End With

        ' With isAparteRegel the code is followed by a paragraph mark, putting it on its own line.
        If isAparteRegel Then selectie.TypeParagraph()
    End Sub

    Private Sub SelectieValideren()
        ' An empty selection stops the conversion with an exception. (Word counts one character
        ' for an empty selection, so its start and end are compared.)
        If selectie.Start = selectie.End Then
            Throw New ArgumentException(My.Resources.GeenTekstInSelectieFoutString)
        End If
    End Sub

    Private Sub RegeleindeDeselecteren()
        ' Only one trailing line-break character is dropped, so a selection ending in both CR and
        ' LF keeps one of them.
        If Right(selectie.Text, 1) = Chr(10) Or Right(selectie.Text, 1) = Chr(13) Then
            selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdExtend)
        End If
    End Sub


#End Region
End Class
