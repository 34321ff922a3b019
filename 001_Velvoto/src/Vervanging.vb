Imports System.Text
Imports Word = Microsoft.Office.Interop.Word

Public Class Vervanging

#Region "Declaraties"
    ''' <summary>
    ''' This is only assigned by OpmaakVervangingResetten. SelectieVervangen uses it without
    ''' that call, so a reset must have run before it.
    ''' </summary>
    Private selectie As Word.Selection
#End Region

#Region "Methoden"
    ''' <summary>
    ''' Every public method calls this first and last. It puts the cursor at the start of the
    ''' document and clears the format, case, wildcard and whole-word settings that Word's Find
    ''' object keeps between searches. It does not touch Forward, Wrap or Format.
    ''' </summary>
    Public Sub OpmaakVervangingResetten()
        'Initialiseer de selectie
        selectie = Globals.ThisAddIn.Application.Selection

        'Ga naar het begin van het document
        selectie.HomeKey(Word.WdUnits.wdStory)

        'Reset de find- en de replace attributen
        With selectie.Find
            .ClearFormatting()
            .Replacement.ClearFormatting()
            .MatchCase = False
            .MatchWildcards = False
            .MatchWholeWord = False
        End With
    End Sub

    Public Sub Vervangen(ByVal WoordParam As String, ByVal NieuwWoordParam As String, Optional ByVal IsHoofdlettergevoeligParam As Boolean = False)

        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een zoekopdracht
        With selectie.Find
            .Text = WoordParam
            .Replacement.Text = NieuwWoordParam
            .MatchCase = IsHoofdlettergevoeligParam
            .MatchWildcards = False
            .Wrap = Word.WdFindWrap.wdFindStop
            ' Execute without Replace only selects the first match. The replacement text is
            ' not applied by Word; the loop below writes each match by hand to keep its case.
            .Execute()
        End With

        'Ik ga hier de huidige selectie zoeken nu ik hem al heb gevonden
        'Dit is om problemen te voorkomen bij alles met dezelfde gevonden strings
        While selectie.Find.Found = True

            'Bewaar de huidige lettercase van het woord (bv: "abc", "Abc" en "ABC" geven verschillende uitkomsten)
            Dim huidigeCase As Integer

            'Kijk eerst of het om hoofdletter sensitief zoeken gaat
            If IsHoofdlettergevoeligParam Then
                selectie.Text = Replace(selectie.Text, WoordParam, NieuwWoordParam)
            Else
                'Pas de elementaire vervanging toe. Deze gaat om de hoofdletter niet meer zoeken
                huidigeCase = selectie.Range.Case
                ' Both sides are lowered so the match is found whatever its case. The new word
                ' is not lowered, so its own capitals go in as given before the case is
                ' restored.
                selectie.Text = Replace(selectie.Text.ToLower, WoordParam.ToLower, NieuwWoordParam)

                'Reset de Case naar de oorspronkelijke waarde
                If (huidigeCase <> Word.WdCharacterCase.wdToggleCase) Then selectie.Range.Case = huidigeCase
            End If

            'Ga een woord naar rechts
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            'Ga zoeken naar al de volgende voorkomens
            With selectie.Find
                ' Wrap is wdFindStop (set above), so the search ends at the end of the document.
                .Execute()
            End With

        End While

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub SelectieVervangen(ByVal NieuwWoordParam As String)
        Dim huidigeCase As Integer

        'We gaan de huidige selectie vervangen door NieuwWoordParam
        If (selectie.Text <> ", ...") Then
            huidigeCase = selectie.Range.Case
            selectie.Text = NieuwWoordParam

            'Reset de Case naar de oorspronkelijke waarde
            If (huidigeCase <> Word.WdCharacterCase.wdToggleCase) Then
                selectie.Range.Case = huidigeCase
            Else
                ' Setting the toggle value would flip every letter, so sentence case is used
                ' instead.
                selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
            End If
        Else
            selectie.Text = NieuwWoordParam
        End If

        ' Moving right makes the next search start after the text just written.
        selectie.MoveRight(Word.WdUnits.wdWord, 1)
    End Sub

    Public Sub LeestekenFoutenVervangen()
        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een replacement 1
        With selectie.Find
            ' This must run before replacements 2 and 3: it turns the single ellipsis
            ' character into three dots, so ", …" and ",…" are also caught there and become ",
            ' enz.".
            .Text = "…"
            .Replacement.Text = "..."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 2
        With selectie.Find
            .Text = ", ..."
            .Replacement.Text = ", enz."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 3
        With selectie.Find
            .Text = ",..."
            .Replacement.Text = ", enz."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 4
        With selectie.Find
            .Text = " ^p"
            .Replacement.Text = "^p"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
            ' The second pass catches a space that only lands before the paragraph mark once
            ' the first pass has removed the space after it.
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 5 - dubbele spatie na punt vervangen
        With selectie.Find
            ' Wildcards stay on from here until the final reset. The lowercase letter is part
            ' of the match, so only a double space before a lowercase word is shortened: ".
            ' de" becomes ". de".
            .Text = ".  [a-z]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            With selectie.Find
                .Execute()
            End With
        End While

        'Start een replacement 6.1 - tussenspaties bij ex. nummering verwijderen, van het type "ex.  1" -> "ex. 1"
        With selectie.Find
            .Text = " ex.  [0-9]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            With selectie.Find
                .Execute()
            End With
        End While

        'Start een replacement 6.2 - overtollige spatie bij p.  1 -> p. 1
        With selectie.Find
            ' "[1-9]" excludes a page number starting with 0.
            .Text = " p.  [1-9]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            With selectie.Find
                .Execute()
            End With
        End While

        'Start een replacement 6.3 - overtollige spatie bij p.  Xx -> p. Xx
        With selectie.Find
            .Text = " p.  [Xx]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            With selectie.Find
                .Execute()
            End With
        End While

        'Start een replacement 6.4 - overtollige spatie bij (tel. 090/...
        With selectie.Find
            ' "<" ties the match to the start of a word, so "tel." inside a longer word is
            ' skipped.
            .Text = "<[tT]el.  0"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            With selectie.Find
                .Execute()
            End With
        End While

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub Bedragnotatievervangen()
        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een replacement 1 - spatie na teken euro
        With selectie.Find
            ' In this search "^#" stands for any digit. It only works with wildcards off,
            ' which the reset guarantees. Example: "€5" becomes "€ 5".
            .Text = "€^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = Replace(selectie.Text, "€", "€ ")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 2 - 1,5 euro -> 1,50 euro
        With selectie.Find
            ' Only one digit between the comma and " euro" fits, so "1,25 euro" is left alone
            ' and "1,5 euro" gets a zero added.
            .Text = "^#,^# euro"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = Replace(selectie.Text, " euro", "0 euro")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 3 - 0,50 euro -> 50 cent
        With selectie.Find
            ' The leading space keeps amounts such as "10,50 euro" out. Replacement 2 runs
            ' first, so "0,5 euro" has already become "0,50 euro" and ends up as " 50 cent".
            .Text = " 0,^#^# euro"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = Replace(selectie.Text, "0,", "").Replace("euro", "cent")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 4 - € 0,50 -> 50 cent
        With selectie.Find
            ' This relies on replacement 1 having already put a space after the euro sign, so
            ' "€0,50" becomes "€ 0,50", then "50", then "50 cent".
            .Text = "€ 0,^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = Replace(selectie.Text, "€ 0,", "")
                ' InsertAfter grows the selection to include " cent", so the move right starts
                ' after the new text.
                .InsertAfter(" cent")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub UurnotatieVervangen()
        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een replacement 1 - spatie voor het woord "uur"
        'Hierbij vervangen we meteen de "u" door een "."
        'Achteraf opkuisen hiervoor
        With selectie.Find
            ' This writes a dot for the "u" and appends " uur". "9u30" becomes "9.30 uur", and
            ' step 3 later shortens ".00 uur".
            .Text = "^#u^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = Replace(selectie.Text, "u", ".")
                .InsertAfter(" uur")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 2 - "11u" -> "11 uur"
        With selectie.Find
            ' Step 1 already put a space before "uur", so those times no longer match here.
            ' "11u" becomes "11 uur", and "11uur" gets a space.
            .Text = "^#u"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1, Extend:=Word.WdMovementType.wdExtend)
                If InStr(selectie.Text, "uur") > 0 Then
                    selectie.Text = Replace(selectie.Text, "uur", " uur")
                Else
                    selectie.Text = Replace(selectie.Text, "u", " uur")
                End If
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 3 - 11.00 uur -> 11 uur
        With selectie.Find
            ' This only catches ".00" because step 1 wrote a dot in place of the "u".
            .Text = ".00 uur"
            .Replacement.Text = " uur"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 4 - "uur - 0" -> "– "
        With selectie.Find
            ' Example: "8 uur - 09.30 uur" becomes "8 – 9.30 uur".
            .Text = "uur - 0"
            .Replacement.Text = "– "
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        ' Example: "8 uur-10 uur" becomes "8-10 uur". Each pattern removes the first "uur" of
        ' a time range.
        MetJokertekensVervangen("[0-9] uur-[0-9]", " uur", "")
        MetJokertekensVervangen("[0-9] uur - [0-9]", "uur ", "")
        MetJokertekensVervangen("[0-9] uur–[0-9]", " uur", "")
        MetJokertekensVervangen("[0-9] uur – [0-9]", "uur ", "")

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub SuperscriptInRangtelwoordenVervangen()
        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Voorkom auto-opmaak bij vervangingen
        Globals.ThisAddIn.Application.Options.AutoFormatAsYouTypeReplaceOrdinals = False
        Globals.ThisAddIn.Application.Options.AutoFormatReplaceOrdinals = False

        'Start een replacement 1
        With selectie.Find.Font
            .Superscript = True
            .Subscript = 0
        End With

        With selectie.Find.Replacement.Font
            .Superscript = 0
            .Subscript = 0
        End With

        With selectie.Find
            .Text = "de"
            .Replacement.Text = "e"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            ' Format must be True or the font settings are ignored.
            .Format = True
            .MatchCase = False
            .MatchWholeWord = False
            .MatchWildcards = False
            .MatchSoundsLike = False
            .MatchAllWordForms = False
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 2
        With selectie.Find
            ' "de" and "ste" go before a lone "e". Otherwise the "e" would lose its
            ' superscript first and leave "d" or "st" raised: "1ste" becomes "1e".
            .Text = "ste"
            .Replacement.Text = "e"
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Start een replacement 3
        With selectie.Find
            .Text = "e"
            .Replacement.Text = "e"
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub TelefoonnummernotatieVervangen()

        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een replacement 1
        With selectie.Find
            ' Example: "0471/12.34.56" becomes "0471-12 34 56". The three patterns cover
            ' prefixes of four, three and two digits after the slash is counted back.
            .Text = "0^#^#^#/^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = selectie.Text.Replace("/", "-").Replace(".", " ")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 2
        With selectie.Find
            .Text = "0^#^#/^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = selectie.Text.Replace("/", "-").Replace(".", " ")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Start een replacement 3
        With selectie.Find
            .Text = "0^#/^#^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = selectie.Text.Replace("/", "-").Replace(".", " ")
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    Public Sub MetWoordgrensVervangen(ByVal WoordParam As String, ByVal NieuwWoordParam As String, ByVal MetBegingrensParam As Boolean, ByVal MetEindgrensParam As Boolean, Optional ByVal IsHoofdlettergevoeligParam As Boolean = False)

        'Resultaat opbouwen in string
        Dim zoekpatroon As New StringBuilder

        'Bouw de tekst van de te vervangen string op
        If MetBegingrensParam Then zoekpatroon.Append("<")
        ' Word's wildcard search always matches case, so without case sensitivity each letter is
        ' searched in both cases. Example: "ivm" becomes "[iI][vV][mM]".
        zoekpatroon.Append(If(IsHoofdlettergevoeligParam, WoordParam, String.Concat(WoordParam.Select(Function(c) If(Char.IsLetter(c), "[" & Char.ToLower(c) & Char.ToUpper(c) & "]", CStr(c))))))
        If MetEindgrensParam Then zoekpatroon.Append(">")

        'Initialisatie en resetten
        OpmaakVervangingResetten()

        'Start een zoekopdracht
        With selectie.Find
            ' Wildcards are on, so special characters in WoordParam act as wildcards in the
            ' search. The Replace in the loop treats them as plain text.
            .Text = zoekpatroon.ToString
            .Replacement.Text = NieuwWoordParam
            .MatchCase = IsHoofdlettergevoeligParam
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindStop
            .Execute()
        End With

        'Ik ga hier de huidige selectie zoeken nu ik hem al heb gevonden
        'Dit is om problemen te voorkomen bij Alles met dezelfde gevonden strings
        While selectie.Find.Found = True

            'Bewaar de huidige lettercase van het woord (bv: "abc", "Abc" en "ABC" geven verschillende uitkomsten)
            Dim huidigeCase As Integer

            'Kijk eerst of het om hoofdletter sensitief zoeken gaat
            If IsHoofdlettergevoeligParam Then
                selectie.Text = Replace(selectie.Text, WoordParam, NieuwWoordParam)
            Else
                'Elementaire vervanging. Deze gaat om de hoofdletter niet meer zoeken
                huidigeCase = selectie.Range.Case
                selectie.Text = Replace(selectie.Text.ToLower, WoordParam.ToLower, NieuwWoordParam)

                'Reset de Case naar de oorspronkelijke waarde
                If (huidigeCase <> Word.WdCharacterCase.wdToggleCase) Then
                    selectie.Range.Case = huidigeCase
                Else
                    selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
                End If
            End If

            'Ga een woord naar rechts
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

            'Ga zoeken naar al de volgende voorkomens
            With selectie.Find
                .Execute()
            End With

        End While

        'Reset de zoek & vervang settings
        OpmaakVervangingResetten()
    End Sub

    ''' <summary>
    ''' RegexParam is a Word wildcard pattern, not a .NET regex. Inside each match every literal
    ''' TeVervangenParam is replaced.
    ''' </summary>
    Public Sub MetJokertekensVervangen(ByVal RegexParam As String, ByVal TeVervangenParam As String, ByVal VervangingParam As String)
        'Initialisatie
        OpmaakVervangingResetten()

        With selectie.Find
            .Text = RegexParam
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With

        While selectie.Find.Found = True
            With selectie
                .Text = .Text.Replace(TeVervangenParam, VervangingParam)
                ' Moving two words right makes the next search start after the text just
                ' written.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
            End With
            With selectie.Find
                .Execute()
            End With
        End While

        OpmaakVervangingResetten()
    End Sub
#End Region

End Class
