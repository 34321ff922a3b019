Imports Word = Microsoft.Office.Interop.Word
Imports System.Text

''' <summary>
''' Every method works on the shared field selectie, which OpmaakVervangingResetten assigns. Find
''' settings on the Selection carry over between calls, so each method starts and ends with a reset.
''' </summary>
Public Class Vervanging


#Region "Globale velden"

    ''' <summary>
    ''' Huidige selectie
    ''' </summary>
    ''' <remarks></remarks>
    Private selectie As Word.Selection

#End Region

#Region "Hulpmethoden"

    ''' <summary>
    ''' Herstelt de zoekopties van Word opnieuw. Het getypte lettertype wordt niet gebruikt. GeenOpmaak is de beste optie.
    ''' </summary>
    ''' <remarks>
    ''' Opmaak hoort niet thuis onder Tekstverwerking, maar uit praktisch oogpunt is deze hier het best geplaatst
    ''' </remarks>
    Public Sub OpmaakVervangingResetten()
        selectie = Globals.ThisAddIn.Application.Selection
        ' Moving to the start of the document lets the find loops begin at the top.
        ' ClearFormatting removes font conditions left by SuperscriptInRangtelwoordenVervangen.
        selectie.HomeKey(Unit:=Word.WdUnits.wdStory)
        With selectie.Find
            .ClearFormatting() 'Neutraal lettertype
            .Replacement.ClearFormatting()
            .MatchCase = False
            .MatchWildcards = False
            .MatchWholeWord = False
        End With
    End Sub

#End Region

#Region "Eenvoudige methoden"

#Region "UI"

    ''' <summary>
    ''' Vervangt een woord door een nieuw woord
    ''' </summary>
    ''' <param name="WoordParam">Te vervangen woord (case-sensitive)</param>
    ''' <param name="NieuwWoordParam">Woord waarmee wordt vervangen (Case wordt automatisch toegepast, tenzij IsHoofdletterGevoelig True is)</param>
    ''' <param name="IsHoofdlettergevoeligParam">Indien waar, wordt er op exacte case gezocht (en ook vervangen). Indien niet waar (standaard), 
    ''' wordt er niet op exacte case gezocht maar wel op exacte case vervangen</param>
    ''' <remarks>
    ''' Als exacte hoofdletters toegepast moeten worden, doe de vervanging dan manueel.
    ''' Omdat Word 'Replace' niet uitvoert als de replace moet gebeuren op hoofdletters (ze staan automatisch in HOOFDLETTERS) 
    ''' en daar geen wijzigingen op kan doen (enkel case-insensitive), is deze methode nodig.
    ''' </remarks>
    Public Overloads Sub Vervangen(ByVal WoordParam As String, _
                                  ByVal NieuwWoordParam As String, _
                                  Optional ByVal IsHoofdlettergevoeligParam As Boolean = False)

        OpmaakVervangingResetten()
        Dim GevondenCase As Word.WdCharacterCase
        With selectie.Find
            .Text = WoordParam
            .Replacement.Text = NieuwWoordParam
            .MatchCase = IsHoofdlettergevoeligParam
            .MatchWildcards = False
            .Wrap = Word.WdFindWrap.wdFindStop
            .Execute()
        End With
        'Probeer het nu vervangen. Als het te vervangen woord op het einde van een zin staat,
        'is case-sensitive niet meematchbaar. Daarom wordt er gezocht zonder MatchCase,
        'en het resultaat ondervervangen.
        While selectie.Find.Found
            If IsHoofdlettergevoeligParam Then
                selectie.Text = Replace(selectie.Text, WoordParam, NieuwWoordParam)
            Else 'Weten of normaal of hoofdletters
                GevondenCase = selectie.Range.Case
                ' Both sides are lowercased so Replace finds the word whatever its case. The
                ' original case is then reapplied from GevondenCase.
                selectie.Text = Replace(selectie.Text.ToLower(), WoordParam.ToLower(), NieuwWoordParam)
                ' Setting wdToggleCase would flip every letter, so that value is never written
                ' back. Example: a found "KAAS" reads as upper case, becomes "brood", and is
                ' restored to "BROOD".
                If GevondenCase <> Word.WdCharacterCase.wdToggleCase Then selectie.Range.Case = GevondenCase
            End If

            'De selectie gaat naar het einde van het vervangen vak. Roep nu opnieuw Find aan.
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)
            selectie.Find.Execute()

        End While
        ' The closing reset leaves case and wildcard options neutral for the next caller.
        OpmaakVervangingResetten()

    End Sub

    ''' <summary>
    ''' Vervangt de momenteel geselecteerde tekst door het opgegeven woord. Specifieke code voor maj
    ''' </summary>
    ''' <param name="NieuwWoordParam">Woord waarmee wordt vervangen (Case wordt automatisch toegepast)</param>
    ''' <remarks></remarks>
    Public Overloads Sub SelectieVervangen(ByVal NieuwWoordParam As String)
        'Vervang de tekst op dezelfde plaats en verwijder daarvoor de geselecteerde tekst.
        'Maak een backup van de oorspronkelijk (geselecteerde) Case.
        Dim GevondenCase As Word.WdCharacterCase
        ' For the text ", ..." the replacement is written without case handling.
        If selectie.Text <> ", ..." Then
            GevondenCase = selectie.Range.Case
            selectie.Text = NieuwWoordParam
            If GevondenCase <> Word.WdCharacterCase.wdToggleCase Then
                selectie.Range.Case = GevondenCase
            Else
                selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
            End If
        Else
            selectie.Text = NieuwWoordParam
        End If

        'De selectie gaat naar het einde van het vervangen vak.
        selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)

    End Sub


#End Region

#Region "Automatisme"

    ''' <summary>
    ''' Vervangt gekende leestekenfouten
    ''' </summary>
    ''' <remarks>Cat. Opmaak</remarks>
    Public Sub LeestekenFoutenVervangen()


        OpmaakVervangingResetten()

        '1. Weglatingsteken vervangen door drie puntjes
        '   … -> ...
        With selectie.Find
            .Text = "…"
            .Replacement.Text = "..."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            ' This must run before steps 2 and 3 so that they also catch a converted ellipsis.
            ' Example: "a, …" becomes "a, ..." and then "a, enz.".
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With

        '2.Drie puntjes met komma ervoor (te veel van gelijk)
        ', ...  ->, enz.
        With selectie.Find
            .Text = ", ..."
            .Replacement.Text = ", enz."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With

        '3- Drie puntjes met komma ervoor, zonder spatie
        '   ,...  ->, enz.
        With selectie.Find
            .Text = ",..."
            .Replacement.Text = ", enz."
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With

        '4 Ruimte voor nieuwe paragraaf
        ' ^p->^p
        With selectie.Find
            .Text = " ^p"
            .Replacement.Text = "^p"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
            ' Each ReplaceAll pass removes one space before each paragraph mark, so the second
            ' pass handles two trailing spaces. Example: "woord   ^p" ends as "woord ^p" after
            ' both passes.
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With


        '5: Dubbele ruimte adv van 1 in de volgende parameters:
        ' -punt enkele letter
        ' -p.  met een cijfer

        With selectie.Find
            ' Steps 1 to 4 run before wildcards are switched on, because "^p" is only a paragraph
            ' mark in a non-wildcard search. Only a lowercase letter qualifies here, so a double
            ' space before a capital is kept.
            .Text = ".  [a-z]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            ' Only the double space inside the match becomes single. The period and the letter
            ' stay as they are.
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)
            selectie.Find.Execute()
        End While

        With selectie.Find
            ' [1-9] excludes zero, so "p.  0" keeps its double space.
            .Text = "p.  [1-9]"
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            selectie.Text = Replace(selectie.Text, "  ", " ")
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)
            selectie.Find.Execute()
        End While

        OpmaakVervangingResetten()
    End Sub

    ''' <summary>
    ''' Vervangt een uurnotatie met u (14u30, 20u) door een notatie met puntje en "uur" (14.30 uur, 20 uur)
    ''' </summary>
    ''' <remarks>
    ''' Complex en uitgebreid algoritme
    '''Algoritme:
    '''1. Timestamp met puntje vervangen en eventueel "uur" toevoegen
    '''2. Timestamps zonder puntje vervangen
    '''3. .00 uur verwijderen
    '''4. uur - minteken adv verbindingsstreepje
    ''' </remarks>
    Public Sub UurnotatieVervangen()

        OpmaakVervangingResetten()
        '1. Timestamp met puntje vervangen en eventueel "uur" toevoegen
        ' 2u20 ->2.20 uur
        With selectie.Find
            ' "^#" is any single digit. "14u30" matches from "4u30" and leaves the "1" in place,
            ' giving "14.30 uur".
            .Text = "^#u^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                .Text = Replace(selectie.Text, "u", ".")
                ' InsertAfter extends the selection to include " uur". Moving two words then
                ' places the cursor past the whole time.
                .InsertAfter(" uur")
                'De selectie gaat terug naar het einde.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        '2. Timestamps zonder puntje vervangen
        ' (nummers + u) ->(nummers+uur)
        With selectie.Find
            ' This must run after step 1. Otherwise "14u30" would match here first and become "14
            ' uur30".
            .Text = "^#u"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                'De selectie wordt uitgebreid tot het einde van het woord.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1, Extend:=Word.WdMovementType.wdExtend)
                ' "20uur" only needs a space and becomes "20 uur". "20u" gets the full word and
                ' becomes "20 uur".
                If InStr(.Text, "uur") > 0 Then
                    .Text = Replace(.Text, "uur", " uur")
                Else
                    .Text = Replace(.Text, "u", " uur")
                End If
                'De selectie gaat naar het einde van het vervangen vak.
                With selectie
                    .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                    .Find.Execute()
                End With
            End With
        End While


        '3. Verwijder °.00 uur°
        With selectie.Find
            ' This relies on step 1 having produced whole hours with minutes. Example: "20u00"
            ' became "20.00 uur" and now becomes "20 uur".
            .Text = ".00 uur"
            .Replacement.Text = " uur"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With

        '4. Verwijder ° Uur - 1°

        'Minteken vervangen door dashje
        With selectie.Find
            ' This turns a time range into an en dash range. Example: "9 uur - 17 uur" becomes "9
            ' – 17 uur". Only a second time starting with 1 or 2 is covered.
            .Text = "uur - 1"
            .Replacement.Text = "– 1"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With
        With selectie.Find
            .Text = "uur - 2"
            .Replacement.Text = "– 2"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)
        End With

        OpmaakVervangingResetten()
    End Sub

    ''' <summary>
    ''' Vervang Standaard Word ordinaalnotatie door de gewenste superscriptnotatie
    ''' </summary>
    ''' <remarks>Cat. Opmaak</remarks>
    Public Sub SuperscriptInRangtelwoordenVervangen()


        OpmaakVervangingResetten()

        With selectie.Find.Font
            .Superscript = True
            .Subscript = False
        End With
        With selectie.Find.Replacement.Font
            .Superscript = False
            .Subscript = False
        End With
        With selectie.Find
            .Text = "de"
            .Replacement.Text = "e"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            ' Format must be True, or the superscript font condition is ignored and every plain
            ' "de" or "e" would match.
            .Format = True
            .MatchCase = False
            .MatchWholeWord = False
            .MatchWildcards = False
            .MatchSoundsLike = False
            .MatchAllWordForms = False
        End With

        ' "de" and "ste" must be handled before "e". Un-superscripting the lone "e" first would
        ' leave "d" or "st" superscripted, and "de" and "ste" would no longer match.
        selectie.Find.Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll) 'Alle de
        'Ste -> e
        With selectie.Find
            .Text = "ste"
            .Replacement.Text = "e"
        End With

        'Alle ste
        selectie.Find.Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)


        'e -> e
        With selectie.Find
            ' The text stays the same. Only the replacement font applies, which drops the
            ' superscript.
            .Text = "e"
            .Replacement.Text = "e"
        End With

        'Alle e
        selectie.Find.Execute(, , , , , , , , , , Word.WdReplace.wdReplaceAll)

        OpmaakVervangingResetten()
    End Sub


    ''' <summary>
    ''' Vervangt de notatie van telefoonnummers met puntjes door een meer algemeen geaccepteerde notatie, met min-tekens 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TelefoonnummernotatieVervangen()

        OpmaakVervangingResetten()

        'Vb. 0123/45.67.89 -> 0123-45 67 89
        With selectie.Find
            ' The patterns differ only in digit count per group, so each number matches exactly
            ' one of them. Replacing "/" removes the match, which ends the loop. Example:
            ' "0123/45.67.89" becomes "0123-45 67 89".
            .Text = "0^#^#^#/^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                .Text = .Text.Replace("/", "-").Replace(".", " ")

                'De selectie gaat terug naar het einde.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Vb. 012/34.56.78 -> 012-34 56 78
        With selectie.Find
            .Text = "0^#^#/^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                .Text = .Text.Replace("/", "-").Replace(".", " ")

                'De selectie gaat terug naar het einde.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        'Vb. 01/234.56.78 -> 01-234 56 78
        With selectie.Find
            .Text = "0^#/^#^#^#.^#^#.^#^#"
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                .Text = .Text.Replace("/", "-").Replace(".", " ")

                'De selectie gaat terug naar het einde.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While

        OpmaakVervangingResetten()
    End Sub


#End Region

#Region "Gewijzigd algemeen"

    ''' <summary>
    ''' Vervangt een woord door een nieuw woord, op voorwaarde dat het woord de begin- en eindvoorwaarden voldoet
    ''' </summary>
    ''' <param name="WoordParam">Te vervangen woord (case-sensitive)</param>
    ''' <param name="NieuwWoordParam">Woord waarmee wordt vervangen (Case wordt automatisch toegepast, tenzij IsHoofdletterGevoelig True is)</param>
    ''' <param name="MetBegingrensParam">Indien waar, moet het woord een functioneel begin hebben</param>
    ''' <param name="MetEindgrensParam">Indien waar, moet het woord een functioneel einde hebben</param>
    ''' <param name="IsHoofdlettergevoeligParam">Indien waar, wordt er op exacte case gezocht (en ook vervangen). Indien niet waar (standaard), 
    ''' wordt er niet op exacte case gezocht maar wel op exacte case vervangen</param>
    ''' <remarks>
    ''' Als exacte hoofdletters toegepast moeten worden, doe de vervanging dan manueel.
    ''' Omdat Word 'Replace' niet uitvoert als de replace moet gebeuren op hoofdletters (ze staan automatisch in HOOFDLETTERS) 
    ''' en daar geen wijzigingen op kan doen (enkel case-insensitive), is deze methode nodig.
    ''' Omdat Word geen idee heeft wat een einde is ("," vs "." vs ":")
    ''' worden zoekopdrachten met begingrens/Eindgrens gebruikt met jokertekens (cfr MetJokertekensVervangen)
    ''' </remarks>
    Public Overloads Sub MetWoordgrensVervangen(ByVal WoordParam As String, _
                                                ByVal NieuwWoordParam As String, _
                                                ByVal MetBegingrensParam As Boolean, _
                                                ByVal MetEindgrensParam As Boolean, _
                                                Optional ByVal IsHoofdlettergevoeligParam As Boolean = False)

        Dim GevondenCase As Word.WdCharacterCase
        'Opbouw string samenstellen
        Dim strVoorwaarden As StringBuilder = New StringBuilder
        If MetBegingrensParam Then strVoorwaarden.Append("<")
        ' Word's wildcard search always matches case, so without case sensitivity each letter is
        ' searched in both cases. Example: "ivm" becomes "[iI][vV][mM]".
        strVoorwaarden.Append(If(IsHoofdlettergevoeligParam, WoordParam, String.Concat(WoordParam.Select(Function(c) If(Char.IsLetter(c), "[" & Char.ToLower(c) & Char.ToUpper(c) & "]", CStr(c))))))
        If MetEindgrensParam Then strVoorwaarden.Append(">")

        OpmaakVervangingResetten()

        With selectie.Find
            ' WoordParam is placed in a wildcard pattern, so wildcard characters in it act as
            ' operators. The Replace below uses it literally, so it should contain plain text
            ' only. Example: "<kaas>" matches "kaas" but not "kaasje".
            .Text = strVoorwaarden.ToString()
            .Replacement.Text = NieuwWoordParam
            .MatchCase = IsHoofdlettergevoeligParam
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindStop
            'Je moet de begin- en eindvoorwaarde alleen zoeken, niet vervangen.
            .Execute()
        End With

        'Probeer het nu vervangen. Als het te vervangen woord op het einde van een zin staat,
        'is case-sensitive niet meematchbaar. Daarom wordt er gezocht zonder MatchCase,
        'en het resultaat ondervervangen.
        While selectie.Find.Found
            If IsHoofdlettergevoeligParam Then
                selectie.Text = Replace(selectie.Text, WoordParam, NieuwWoordParam)
            Else 'Weten of normaal of hoofdletters
                GevondenCase = selectie.Range.Case
                selectie.Text = Replace(selectie.Text.ToLower(), WoordParam.ToLower(), NieuwWoordParam)
                If GevondenCase <> Word.WdCharacterCase.wdToggleCase Then
                    selectie.Range.Case = GevondenCase
                Else
                    ' With no single case to restore, the new word gets sentence case.
                    selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
                End If
            End If

            'De selectie gaat naar het einde van het vervangen vak. Roep nu opnieuw Find aan.
            selectie.MoveRight(Unit:=Word.WdUnits.wdWord, Count:=1)
            selectie.Find.Execute()

        End While
        OpmaakVervangingResetten()

    End Sub


#End Region

#Region "Jokers op regex"

    ''' <summary>
    ''' Standaardmethode die de jokers van Word toepast.
    ''' </summary>
    ''' <param name="RegexParam">De RegEx. Deze regex mag niet 2 maal te vinden zijn, anders wordt er over geloop.</param>
    ''' <param name="TeVervangenParam">De tekst die je wensen te vervangen. Deze niet wijzigen! Anders loop je over</param>
    ''' <param name="VervangingParam">Tekst die de teveraanderen wordt</param>
    ''' <remarks>
    ''' Voorbeelden van jokertekens:
    ''' Eerste letter van zin:	&lt;[a-z]&gt;
    ''' Getallen van 2 cijfers		[0-9]{2}
    ''' </remarks>
    Public Overloads Sub MetJokertekensVervangen(ByVal RegexParam As String, _
                                                 ByVal TeVervangenParam As String, _
                                                 ByVal VervangingParam As String)
        OpmaakVervangingResetten()
        With selectie.Find
            .Text = RegexParam
            .Forward = True
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Execute()
        End With
        'Alle gevonden elementen uit de tekst vervangen:
        While selectie.Find.Found
            With selectie
                ' This is a literal string replace inside the match only. TeVervangenParam must
                ' occur in the text RegexParam finds, or the match stays unchanged.
                .Text = .Text.Replace(TeVervangenParam, VervangingParam)
                'De selectie gaat naar het einde van het vervangen vak.
                .MoveRight(Unit:=Word.WdUnits.wdWord, Count:=2)
                .Find.Execute()
            End With
        End While
        OpmaakVervangingResetten()
    End Sub


#End Region

#End Region


End Class
