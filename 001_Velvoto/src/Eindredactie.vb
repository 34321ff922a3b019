' Runs an automated final edit of the active Word document. Uitvoeren first turns off revision
' tracking, removes hyperlinks and straightens quotes. It then records progress as markers in the
' document's built-in Comments property and runs each replacement step in its own Try, so a
' failing step logs a failure marker and the rest still run. Replacements come partly from
' hardcoded calls and partly from an XML settings file read by AutomatischVervangen. The feedback
' routines share the module fields verv, selectie and doc and reuse the Word selection's Find
' settings, so they reset those settings before and after each search. Afsluiten finalises the
' document by renaming it with a "!!! " prefix.
Imports Word = Microsoft.Office.Interop.Word
Imports System.ComponentModel
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports System.Windows.Forms

Partial Module Eindredactie
    ''' <summary>
    ''' AutomatischVervangen combines this name with EindredactieRibbon.instellingenfolderpad. When
    ''' that file is absent, the XML-driven replacements are skipped after an error message, but the
    ''' punctuation fixes that run before it still apply.
    ''' </summary>
    Private Const BESTANDSNAAM_VERVANGINGEN As String = "VerbeteringsInstellingen.xml"

    ''' <summary>
    ''' A new dialog is created for each replacement with options and closed after that replacement
    ''' has run.
    ''' </summary>
    Private vervangForm As VervangMetOptiesVenster
    ''' <summary>
    ''' Shared by every routine in the module. Each step assigns a new Vervanging here before using
    ''' it, so a step does not work with the instance left by an earlier step.
    ''' </summary>
    Private verv As Vervanging
    ''' <summary>
    ''' Word's Find settings live on this selection and persist between searches. That is why the
    ''' search routines reset them before and after use.
    ''' </summary>
    Private selectie As Word.Selection
    ''' <summary>
    ''' Reassigned from ActiveDocument at the start of Uitvoeren, Afsluiten and WoordenTellen. Other
    ''' routines use whatever document it last pointed to.
    ''' </summary>
    Private doc As Word.Document

    ''' <summary>
    ''' The same XmlDocument is reloaded on every AutomatischVervangen call; each Load replaces the
    ''' previous content.
    ''' </summary>
    Private ReadOnly xdoc As New System.Xml.XmlDocument()
    ''' <summary>
    ''' Snapshot of the Comments property taken near the start of Uitvoeren. It stays empty when
    ''' that property has no value, so every status check against it then fails.
    ''' </summary>
    Private comments As String = String.Empty

    ''' <summary>
    ''' Entry point for the full run. The view is set and tracking is switched off before any text
    ''' changes, then the status check, the replacement steps and the feedback follow in that order.
    ''' </summary>
    Public Sub Uitvoeren()
        WeergaveRegelen()
        '*** Procedure omdat alle vervangingen moeten gebeuren, ook die waar track changes op staat. Macro leest ook track changes. Eerst dus Track Changes uit, dan vervangen.
        doc = Globals.ThisAddIn.Application.ActiveDocument
        doc.TrackRevisions = False
        HyperlinksVerwijderen()
        verv = New Vervanging
        ' Both curly single quotes become a straight apostrophe. These two replacements and the
        ' hyperlink removal happen before the status question below, so they remain even when the
        ' user cancels there.
        verv.Vervangen("‘", "'", False) 'De openingshaakjes aanpassen.
        verv.Vervangen("’", "'", False) 'De sluitingshaakjes aanpassen.
        'De spatiëring gebeurt nu bij de DortatraSpatiëringUitvoeren() procedure. Zie eronder.

        Dim vraag As String
        ' When the property holds a language-correction or final-editing marker, the user is asked
        ' whether to reset, with No as the default button. No ends the run here. Yes passes the
        ' start marker to CommentSchrijven, whereas a document without such a marker gets it
        ' through CommentToevoegen.
        If doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value IsNot Nothing Then
            comments = doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString()
            If InStr(comments, My.Resources.TaalcorrectieAfgewerktString) > 0 OrElse InStr(comments, My.Resources.TaalcorrectieVoorlopigAfgerondString) > 0 Then
                ' The resource format receives a line break as {0} and the current property text
                ' as {1}, so the question shows the existing status.
                vraag = String.Format(My.Resources.TaalcorrectieResettenString, Environment.NewLine, doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString())
                If MessageBox.Show(vraag, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                CommentSchrijven(My.Resources.EindredactieBegonnenString)
            ElseIf InStr(comments, My.Resources.AutomatischeEindredactieUitgevoerdString) > 0 OrElse InStr(comments, My.Resources.EindredactieAfgerondString) > 0 Then
                vraag = String.Format(My.Resources.EindredactieResettenString, Environment.NewLine, doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString())
                If MessageBox.Show(vraag, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                CommentSchrijven(My.Resources.EindredactieBegonnenString)
            ElseIf InStr(comments, My.Resources.TaalcorrectieVoorlopigAfgerondString) > 0 Then
                vraag = String.Format(My.Resources.TaalcorrectieResettenString, Environment.NewLine, doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).value.ToString)
                If MessageBox.Show(vraag, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                CommentSchrijven(My.Resources.EindredactieBegonnenString)
            Else
                CommentToevoegen(My.Resources.EindredactieBegonnenString)
            End If
        Else 'Geen comment
            CommentToevoegen(My.Resources.EindredactieBegonnenString)
        End If

        'Vervangingen doorvoeren

        'Vervangingen met opties (met probleemhandler)
        Dim foutgevonden As Boolean = False

        Try
            verv = New Vervanging
            ' Every formatting step gets a fresh Vervanging, and its success or failure marker is
            ' appended only after the call returns or throws.
            verv.UurnotatieVervangen()
            CommentToevoegen(My.Resources.UurnotatieGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.UurnotatieMisluktString)
            foutgevonden = True
        End Try

        Try
            verv = New Vervanging
            verv.Bedragnotatievervangen()
            CommentToevoegen(My.Resources.BedragNotatieGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.BedragNotatieMisluktString)
            foutgevonden = True
        End Try

        Try
            verv = New Vervanging
            verv.TelefoonnummernotatieVervangen()
            CommentToevoegen(My.Resources.TelNrNotatieGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.TelNrNotatieMisluktString)
            foutgevonden = True
        End Try

        Try
            verv = New Vervanging
            verv.SuperscriptInRangtelwoordenVervangen()
            CommentToevoegen(My.Resources.SuperscriptInRangtelwoordenGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.SuperscriptInRangtelwoordenMisluktString)
            foutgevonden = True
        End Try

        'Vervangingen uitvoeren zonder opties (met sequentiehandler en probleemhandler)
        Try
            ' A success marker from an earlier run offers to skip the replacements, with Yes
            ' (redo) as the default. No jumps to volgende, so no new success marker is written.
            If InStr(comments, My.Resources.VervangingenGeluktString) > 0 Then
                If MessageBox.Show(My.Resources.VervangingenOpnieuwString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    GoTo volgende
                End If
            End If
            ' Any exception from this step is caught below, including a malformed settings file
            ' that makes AutomatischVervangen throw; it is logged as a failure.
            AutomatischVervangen()
            CommentToevoegen(My.Resources.VervangingenGeluktString)
        Catch ex As Exception
            ' The failure texts for this step and the feedback step are hardcoded Dutch rather
            ' than resources.
            CommentToevoegen("Automatische vervangingen mislukt")
            foutgevonden = True
        End Try


' Target of the skip above; the feedback step runs whether the replacements ran, failed or were
' skipped.
volgende:

        'Suggesties doen indien de aanwezigheid van bepaalde woorden en situatie daar op wijzen.
        Try
            VervangingsfeedbackToevoegen()
        Catch ex As Exception
            CommentToevoegen("Vervangingsfeedback toevoegen mislukt")
            foutgevonden = True
        End Try

        ' The completion marker is appended only when no step failed. Otherwise the error box
        ' appears and the property keeps the individual failure markers.
        If foutgevonden Then
            MessageBox.Show(My.Resources.EindredactieFoutenString, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Else
            CommentToevoegen(My.Resources.AutomatischeEindredactieUitgevoerdString)
        End If
        ' Shows the whole Comments property as a run log, including markers from earlier runs.
        MessageBox.Show(doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString(), My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        'Naar boven gaan
        Globals.ThisAddIn.Application.Selection.HomeKey(Word.WdUnits.wdStory)
    End Sub

    ''' <summary>
    ''' Searches forward from the current selection with wrap-around (wdFindContinue), so a match
    ''' before the cursor is still found. On success Word moves the selection to the match.
    ''' IsMetWoordgrens is converted to Boolean for MatchWholeWord, so it must hold text such as
    ''' "True" or "False".
    ''' </summary>
    Public Function Tekstzoeken(ZoektermParam As String, IsMetWoordgrens As String) As Boolean
        'Voert een standaardzoekactie uit
        selectie = Globals.ThisAddIn.Application.Selection
        With selectie.Find
            .Replacement.Text = ""
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindContinue
            .Format = False
            .MatchCase = False
            .MatchWholeWord = IsMetWoordgrens
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            .MatchWildcards = False
        End With
        selectie.Find.Text = ZoektermParam
        selectie.Find.Execute()

        Return selectie.Find.Found
    End Function

    ''' <summary>
    ''' Order matters here. The percent rule adds a space first and the double-space rule right
    ''' after collapses any doubling it caused, e.g. "50 %" becomes "50  %" and then "50 %".
    ''' </summary>
    Public Sub SpatiëringUitvoeren()
        verv = New Vervanging
        verv.Vervangen("%", " %", False) 'Spatie vóór %-teken met hoofdletterongevoeligheid, zonder bijkomende actie. 
        verv.Vervangen("  ", " ", False)
        verv.Vervangen(" .", ".", False)
        verv.Vervangen(" ,", ",", False)
        ' An ellipsis gets a leading space and the next line undoes the doubling where one already
        ' existed, e.g. "woord ..." becomes "woord  ..." and then "woord ...".
        verv.Vervangen("...", " ...", False)
        verv.Vervangen("  ...", " ...", False)
        verv.Vervangen(" :", ":", False)
        verv.Vervangen(" ;", ";", False)
        verv.Vervangen(" !", "!", False)
        verv.Vervangen(" ?", "?", False)
        ' Removes spaces just inside parentheses: "( tekst )" becomes "(tekst)".
        verv.Vervangen("( ", "(", False)
        verv.Vervangen(" )", ")", False)
        ' Punctuation fixes from Vervanging run last. The field is then cleared, so later code
        ' must assign a new instance before use.
        verv.LeestekenFoutenVervangen()
        verv = Nothing
    End Sub

    ''' <summary>
    ''' Collapses double spaces twice before widening, so a sentence end that already had two spaces
    ''' does not grow to three: "Eind.  Begin" becomes "Eind. Begin" and then "Eind.  Begin" again.
    ''' </summary>
    Public Sub DortatraSpatiëringUitvoeren()
        verv = New Vervanging
        verv.Vervangen("  ", " ", False)
        verv.Vervangen("  ", " ", False)
        ' The full stop, question mark and exclamation mark followed by a space each get two
        ' spaces after them; this also applies to a full stop inside an ellipsis that is followed
        ' by a space.
        verv.Vervangen(". ", ".  ", False)
        verv.Vervangen("? ", "?  ", False)
        verv.Vervangen("! ", "!  ", False)
        verv.LeestekenFoutenVervangen()
        verv = Nothing
    End Sub

    ''' <summary>
    ''' Returns Nothing without renaming while the document still contains Word comments, after
    ''' asking whether to close it (default Yes). Otherwise it returns the full path of the renamed
    ''' file. It throws ApplicationException when the old file cannot be deleted.
    ''' </summary>
    Public Function Afsluiten() As String
        doc = Globals.ThisAddIn.Application.ActiveDocument
        If doc.Comments.Count > 0 Then
            If MessageBox.Show(My.Resources.EindredactieFinaliserenMisluktString, My.Resources.FoutString, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                doc.Close()
            End If
            Return Nothing
        End If

        ' The character count feeds the estimated correction time, which is stored as a custom
        ' property before the completion marker is added.
        Dim aantaltekens As Integer = doc.Characters.Count
        CustomPropertyToevoegen("Geschatte taalcorrectietijd", Taalcorrectie.GeschatteTaalcorrectietijdUurnotatieOphalen(aantaltekens))
        CommentToevoegen(My.Resources.EindredactieAfgerondString)

        ' The document is saved under its current name first and then saved again under the
        ' prefixed name.
        doc.Save()
        Dim docnaam As String = doc.Name
        Dim docfoldernaam As String = doc.Path
        Dim nieuwedocnaam As String
        '*** de docnaam opslaan in variabele, het document onder de nieuwe naam opslaan en sluiten, en het oude bestand verwijderen. ***
        If InStr(docnaam, "!!!") = 1 Then 'Komt eerste in naam
            nieuwedocnaam = docnaam
        Else
            nieuwedocnaam = String.Concat("!!! ", docnaam)
        End If
        ' Collapses double spaces anywhere in the name. For example, " Tekst.docx" first becomes
        ' "!!!  Tekst.docx" and then "!!! Tekst.docx". Any collapse also makes the name differ,
        ' which triggers the delete below.
        nieuwedocnaam = nieuwedocnaam.Replace("  ", " ")

        doc.SaveAs(System.IO.Path.Combine(docfoldernaam, nieuwedocnaam))
        doc.Close()

        ' The old file is deleted only when the name changed; with an unchanged name, SaveAs wrote
        ' to the same file.
        If docnaam <> nieuwedocnaam Then
            Try
                IO.File.Delete(IO.Path.Combine(docfoldernaam, docnaam))
            Catch ex As Exception
                ' By this point the renamed file is already saved and closed; only the delete of
                ' the old name failed. The original exception is replaced by the resource message.
                Throw New ApplicationException(My.Resources.VerwijderenMisluktString)
            End Try
        End If

        Return IO.Path.Combine(docfoldernaam, nieuwedocnaam)
    End Function

    ''' <summary>
    ''' Each call searches from the current selection towards the document end (wdFindStop) and
    ''' attaches the given comment to every hit. The third argument selects whole-word matching and
    ''' the fourth selects case-sensitive matching.
    ''' </summary>
    Public Sub RedactiefeedbackGeven()
        'HandigheidsClichés
        WoordZoekenEnOpmerkingToevoegen("dat ietsje meer", My.Resources.ClichéWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("dat tikkeltje extra", My.Resources.ClichéWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("dat tikkeltje meer", My.Resources.ClichéWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("net ietsje meer", My.Resources.ClichéWaarschuwingString, False, False)

        'Openingsserenade handigheidssuggestie
        WoordZoekenEnOpmerkingToevoegen("Maar hoe begin je daar nu aan?", My.Resources.ClichéWaarschuwingString, False, True)
        WoordZoekenEnOpmerkingToevoegen("Hoog tijd om ", My.Resources.ClichéWaarschuwingString, False, True)
        WoordZoekenEnOpmerkingToevoegen("Aan jou om ", My.Resources.ClichéWaarschuwingString, False, True)

        WoordZoekenEnOpmerkingToevoegen("tips en tricks", My.Resources.ClichéWaarschuwingString, False, True)
        WoordZoekenEnOpmerkingToevoegen("Tips en tricks", My.Resources.ClichéWaarschuwingString, False, True)

        WoordZoekenEnOpmerkingToevoegen("veel leesplezier", My.Resources.ClichéWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("veel leesgenot", My.Resources.ClichéWaarschuwingString, False, False)

        WoordZoekenEnOpmerkingToevoegen("Of wat dacht je van", My.Resources.ClichéWaarschuwingString, False, True)
        WoordZoekenEnOpmerkingToevoegen("Of waarom niet eens", My.Resources.ClichéWaarschuwingString, False, True)
        WoordZoekenEnOpmerkingToevoegen("Altijd al willen weten", My.Resources.ClichéWaarschuwingString, False, True)

        'Diversiteitstaal
        'Zie http://www.wablieft.be/nl/publicaties/over-etniciteit-en-racisme-in-de-media-hoe-herkennen-we-het
        WoordZoekenEnOpmerkingToevoegen("zigeuner", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://www.vrt.be/taal/zigeuner-is-scheldwoord-en-dus-onaanvaardbaar")
        WoordZoekenEnOpmerkingToevoegen("neger", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://www.vrt.be/taal/neger-zwarte")

        'Handicaps. Zie http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/.
        WoordZoekenEnOpmerkingToevoegen("gehandicapte", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/")
        WoordZoekenEnOpmerkingToevoegen("mindervalide", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/")
        WoordZoekenEnOpmerkingToevoegen("mindervaliden", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/")
        WoordZoekenEnOpmerkingToevoegen("andersvalide", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/")
        WoordZoekenEnOpmerkingToevoegen("andersvaliden", My.Resources.DiversiteitstaalWaarschuwingString, True, False, "http://handicapenarbeid.be/dossiers-a-d/correct-taalgebruik/")

        'Verouderd taalgebruik
        WoordZoekenEnOpmerkingToevoegen("men", My.Resources.VerouderdTaalgebruikWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("alvorens", My.Resources.VerouderdTaalgebruikWaarschuwingString, True, False)

        'Geldendmakingssuggesties
        WoordZoekenEnOpmerkingToevoegen("mits", My.Resources.MitsWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("begint en", My.Resources.BeginnenEnNogIetsWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("kun je terugvinden", My.Resources.TerugvindenWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("vind je terug", My.Resources.TerugvindenWaarschuwingString, True, False)

        'Metafoor nuancen
        WoordZoekenEnOpmerkingToevoegen("poetsen", My.Resources.PoetsenWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("poetst", My.Resources.PoetsenWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("kuisen", My.Resources.KuisenWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("opkuis", My.Resources.KuisenWaarschuwingString, False, False)

        ' The trailing space without whole-word matching flags "super" only where a space follows,
        ' so compounds such as "supermarkt" are skipped.
        WoordZoekenEnOpmerkingToevoegen("super ", My.Resources.SuperWaarschuwingString, False, False)

        'Bekomen
        WoordZoekenEnOpmerkingToevoegen("bekomt", My.Resources.BekomenWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("bekomen", My.Resources.BekomenWaarschuwingString, True, False)


        'Uitlegsuggesties
        WoordZoekenEnOpmerkingToevoegen("wat betreft", My.Resources.WatBetreftUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("als Dortatra", My.Resources.AlsDortatraUitlegString, True, False)

        'Puberleestekens
        WoordZoekenEnOpmerkingToevoegen("!!!", My.Resources.PuberleestekensUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("???", My.Resources.PuberleestekensUitlegString, False, False)

        'URLshorteners. Voegt slechts een algemene opmerking toe. 

        WoordZoekenEnOpmerkingToevoegen("www.", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("utm_source=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("utm_medium=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("utm_term=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("utm_content=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("utm_campaign=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen("fb_source=", My.Resources.UrlVerkortingUitlegString, False, False)
        WoordZoekenEnOpmerkingToevoegen( _
            "ref=bookmarks", _
            My.Resources.UrlVerkortingUitlegString, _
            False, _
            False _
            )
        WoordZoekenEnOpmerkingToevoegen( _
            "ref=hl", _
            My.Resources.UrlVerkortingUitlegString, _
            False, _
            False _
            )
        WoordZoekenEnOpmerkingToevoegen( _
                "fb_action_ids=", _
                My.Resources.UrlVerkortingUitlegString, _
                False, _
                False _
                )
        WoordZoekenEnOpmerkingToevoegen( _
                "fb_action_types=", _
                My.Resources.UrlVerkortingUitlegString, _
                False, _
                False _
                )
        WoordZoekenEnOpmerkingToevoegen( _
                "fref=", _
                My.Resources.UrlVerkortingUitlegString, _
                False, _
                False _
                )
        WoordZoekenEnOpmerkingToevoegen( _
                "notif_t=", _
                My.Resources.UrlVerkortingUitlegString, _
                False, _
                False _
                )
        WoordZoekenEnOpmerkingToevoegen( _
                "directed_target_id=", _
                My.Resources.UrlVerkortingUitlegString, _
                False, _
                False _
                )
        WoordZoekenEnOpmerkingToevoegen("?e=", My.Resources.UrlVerkortingUitlegString, False, False)

        'Bronvermelding
        WoordZoekenEnOpmerkingToevoegen("onderzoek wijst ", My.Resources.BronvermeldingWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("onderzoek toont ", My.Resources.BronvermeldingWaarschuwingString, False, False)

        'Stopwoorden
        WoordZoekenEnOpmerkingToevoegen("ook", My.Resources.StopwoordWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("eigenlijk", My.Resources.StopwoordWaarschuwingString, False, False)
        WoordZoekenEnOpmerkingToevoegen("in feite", My.Resources.StopwoordWaarschuwingString, True, False)

        'Wat is de basisdoelstelling van het bericht. 
        WoordZoekenEnOpmerkingToevoegen("Doel is", My.Resources.JournalistiekDoelIsWaarschuwingString, True, True)
        WoordZoekenEnOpmerkingToevoegen("Bedoeling is", My.Resources.JournalistiekDoelIsWaarschuwingString, True, True)
        'En het feit. 
        WoordZoekenEnOpmerkingToevoegen("Feit is", My.Resources.JournalistiekFeitIsWaarschuwingString, True, True)
        'Actieve stijl bestendigen
        WoordZoekenEnOpmerkingToevoegen("worden", My.Resources.PassivitisWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("geworden", My.Resources.PassivitisWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("werden", My.Resources.PassivitisWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("wordt", My.Resources.PassivitisWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("word", My.Resources.PassivitisWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("werd", My.Resources.PassivitisWaarschuwingString, True, False)

        'Vaag taalgebruik vermijden
        WoordZoekenEnOpmerkingToevoegen("actief", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("actieve", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("resultaatgericht", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("flexibel", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("innovatief", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("innovatieve", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("dynamisch", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("complex", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("complexe", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("proactief", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("gedreven", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("klantgericht", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("competentie", My.Resources.VaagtaalWaarschuwingString, True, False)
        WoordZoekenEnOpmerkingToevoegen("competenties", My.Resources.VaagtaalWaarschuwingString, True, False)

        'Hoofdstuk laten aanvangen op nieuwe pagina. 
        WoordZoekenEnOpmerkingToevoegen("^p^p^p^p^p", "Probeer je zo een hoofdstuk op een volgende bladzijde te laten beginnen? Gebruik Ctrl-Enter, dan schuift dat niet meer op als je iets aan de tekst verandert", False, False)

    End Sub

    ''' <summary>
    ''' Returns one row per distinct word with its count, in order of first appearance. Only tokens
    ''' made entirely of ASCII letters count, so "café", "één", numbers and hyphenated words are
    ''' skipped. Example: "De kat en de hond." gives de 2, kat 1, en 1, hond 1, and the full stop is
    ''' ignored.
    ''' </summary>
    Public Function WoordenTellen() As DataTable
        'Telt de woorden in het document. 
        'Maak eerst de Datatable
        Dim taaltabel As New DataTable
        With taaltabel.Columns
            .Add("Woord", GetType(String))
            .Add("Aantal", GetType(Integer))
        End With

        doc = Globals.ThisAddIn.Application.ActiveDocument
        Dim i As Integer
        Dim woord As String
        Dim tr() As DataRow

        For i = 1 To doc.Words.Count
            ' Trimming drops the trailing space Word includes in each word item, and lower-casing
            ' merges "De" and "de" into one row.
            woord = doc.Words(i).Text.Trim.ToLower()
            If Regex.IsMatch(woord, "^[A-Za-z]+$") Then 'Enkel alfabet. Spaties en leestekens vormen een eigen woord.
                ' Single quotes are doubled as required by DataTable.Select filter syntax.
                tr = taaltabel.Select(String.Format("Woord = '{0}'", Replace(woord, "'", "''")))
                If tr.Length = 0 Then
                    Dim newRow As DataRow = taaltabel.NewRow()
                    newRow("Woord") = woord
                    newRow("Aantal") = 1
                    taaltabel.Rows.Add(newRow)
                Else
                    tr(0)("Aantal") = CInt(tr(0)("Aantal")) + 1
                End If
            End If
        Next

        Return taaltabel
    End Function

#Region " Private Subs en Functions "
    ''' <summary>
    ''' Switches to print view with page boundaries hidden. The zoom is set to text fit and then to
    ''' best fit, and the second assignment is the one that remains.
    ''' </summary>
    Friend Sub WeergaveRegelen()
        With Globals.ThisAddIn.Application.ActiveWindow
            .View.DisplayPageBoundaries = False
            .View.Type = Word.WdViewType.wdPrintView
            'We willen de volledige breedte zien. 
            .ActivePane.View.Zoom.PageFit = Word.WdPageFit.wdPageFitTextFit
            .ActivePane.View.Zoom.PageFit = Word.WdPageFit.wdPageFitBestFit
        End With
    End Sub

    ''' <summary>
    ''' Punctuation fixes run before anything from the settings file. The XML sections are then
    ''' processed in a fixed order: plain, case-sensitive and word-boundary replacements without
    ''' options, followed by the two option sections.
    ''' </summary>
    Friend Sub AutomatischVervangen()
        'Zonder opties heeft voorrang op met opties. 
        verv = New Vervanging
        verv.LeestekenFoutenVervangen()

        'Dan de andere uit het instellingenbestand

        Dim instellingenbestand As String = BESTANDSNAAM_VERVANGINGEN

        Dim OptieNode As XmlNode
        Dim OptieNodeLijst As System.Xml.XmlNodeList
        Dim XPath As String
        Try
            If IO.File.Exists(System.IO.Path.Combine(EindredactieRibbon.instellingenfolderpad, instellingenbestand)) Then
                ' With no resolver, loading does not fetch external resources such as a referenced
                ' DTD.
                xdoc.XmlResolver = Nothing
                xdoc.Load(System.IO.Path.Combine(EindredactieRibbon.instellingenfolderpad, instellingenbestand))
            Else
                MessageBox.Show(My.Resources.InstellingenAutomatischVervangenOntbrekenString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Catch ex As IO.FileNotFoundException
            MessageBox.Show(My.Resources.InstellingenAutomatischVervangenOntbrekenString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try


        'Verboden vervangingen zonder opties: woord wordt automatisch vervangen en voegt geen opmerking toe. 

        XPath = String.Format( _
            "Vervangingen/ZonderMeer/Vervanging" _
            )
        ' Each Vervanging node needs at least two children: the search text first and the
        ' replacement second, replaced case-insensitively. These use InnerText, while the other
        ' sections use InnerXml, which keeps escaped characters such as &amp; in their escaped
        ' form.
        OptieNodeLijst = xdoc.SelectNodes(XPath)
        For Each OptieNode In OptieNodeLijst
            verv.Vervangen( _
                OptieNode.FirstChild.InnerText, _
                OptieNode.ChildNodes(1).InnerText, _
                False _
            )
        Next

        'Verboden vervangingen zonder opties en met hoofdlettergevoeligheid

        XPath = String.Format( _
            "Vervangingen/ZonderMeer/HoofdletterVervanging" _
            )
        OptieNodeLijst = xdoc.SelectNodes(XPath)
        For Each OptieNode In OptieNodeLijst
            verv.Vervangen( _
                OptieNode.FirstChild.InnerText, _
                OptieNode.ChildNodes(1).InnerText, _
                True _
            )
        Next

        'Verboden vervangingen zonder opties en met woordgrenzen

        XPath = String.Format( _
            "Vervangingen/ZonderMeer/WoordgrensVervanging" _
            )
        ' Children 2 and 3 are converted with CBool. Text other than a Boolean value throws
        ' InvalidCastException, which ends the whole method and leaves the remaining nodes
        ' unprocessed.
        OptieNodeLijst = xdoc.SelectNodes(XPath)
        For Each OptieNode In OptieNodeLijst
            verv.MetWoordgrensVervangen( _
                OptieNode.FirstChild.InnerXml, _
                OptieNode.ChildNodes(1).InnerXml, _
                CBool(OptieNode.ChildNodes(2).InnerXml), _
                CBool(OptieNode.ChildNodes(3).InnerXml), _
                 False _
            )
        Next
        'Verboden vervangingen met opties. Woord wordt voorgesteld en voegt opmerking toe. 

        XPath = String.Format( _
            "Vervangingen/MetOpties/Vervanging" _
            )
        ' Children 0 to 3 are the search text and three options. A fifth child, when present,
        ' supplies the explanation; with only four children an empty explanation is passed. Word
        ' boundaries are off for this section.
        OptieNodeLijst = xdoc.SelectNodes(XPath)
        For Each OptieNode In OptieNodeLijst
            VervangingMetOptiesUitvoeren( _
                OptieNode.FirstChild.InnerXml, _
                OptieNode.ChildNodes(1).InnerXml, _
                OptieNode.ChildNodes(2).InnerXml, _
                OptieNode.ChildNodes(3).InnerXml, _
                If(OptieNode.ChildNodes.Count >= 5, OptieNode.ChildNodes(4).InnerXml, String.Empty), _
                False, _
                False)
        Next

        'Verboden vervangingen met opties en met woordgrenzen

        XPath = String.Format( _
            "Vervangingen/MetOpties/WoordgrensVervanging" _
            )
        ' In this section children 4 and 5 are the start and end boundary flags, and the
        ' explanation moves to index 6, so it is read only when the node has at least seven
        ' children.
        OptieNodeLijst = xdoc.SelectNodes(XPath)
        For Each OptieNode In OptieNodeLijst
            VervangingMetOptiesUitvoeren( _
                OptieNode.FirstChild.InnerXml, _
                OptieNode.ChildNodes(1).InnerXml, _
                OptieNode.ChildNodes(2).InnerXml, _
                OptieNode.ChildNodes(3).InnerXml, _
                If(OptieNode.ChildNodes.Count >= 7, OptieNode.ChildNodes(6).InnerXml, String.Empty), _
                CBool(OptieNode.ChildNodes(4).InnerXml), _
                 CBool(OptieNode.ChildNodes(5).InnerXml) _
            )
        Next

    End Sub

    ''' <summary>
    ''' Each call flags sentences that contain the trigger word together with one of the listed
    ''' companion words. The same list of "kunnen" forms is reused for three different triggers.
    ''' </summary>
    Friend Sub VervangingsfeedbackToevoegen()
        'Wijst de redacteur op mogelijke fouten. 
        'Foto die getrokken?
        Dim combinatiewoorden As New ArrayList
        With combinatiewoorden
            .Add("trekken")
            .Add("trek")
            .Add("trekt")
            .Add("trok")
            .Add("getrokken")
        End With
        ' Only this pairing passes an explanation URL resource; the other calls rely on the empty
        ' default.
        WoordcombinatieZoekenEnOpmerkingToevoegen("foto", combinatiewoorden, My.Resources.FotoTrekkenUitlegString, My.Resources.FotoTrekkenUrlString)

        combinatiewoorden = New ArrayList
        With combinatiewoorden
            .Add("daarnaast")
            .Add("verder")
            .Add("bovendien")
            .Add("net als")
        End With
        WoordcombinatieZoekenEnOpmerkingToevoegen("ook", combinatiewoorden, My.Resources.DubbeleOokUitlegString)
        combinatiewoorden = New ArrayList
        'kan, misschien, bekwaam, zie Van der Horst of Portielje, Stijloefeningen. 
        With combinatiewoorden
            .Add("kan")
            .Add("kun")
            .Add("kunt")
            .Add("kunnen")
        End With
        WoordcombinatieZoekenEnOpmerkingToevoegen("misschien", combinatiewoorden, My.Resources.TwijfelstijlUitlegString)
        WoordcombinatieZoekenEnOpmerkingToevoegen("eventueel", combinatiewoorden, My.Resources.TwijfelstijlUitlegString)
        WoordcombinatieZoekenEnOpmerkingToevoegen("vinden", combinatiewoorden, My.Resources.BekwaamheidstwijfelUitlegString)

        combinatiewoorden = New ArrayList
        With combinatiewoorden
            .Add("hou")
            .Add("Hou")
        End With
        WoordcombinatieZoekenEnOpmerkingToevoegen("in de gaten", combinatiewoorden, My.Resources.InDeGatenUitlegString)

    End Sub

    ''' <summary>
    ''' Opens a new VervangMetOptiesVenster for a single search term with its options, runs its
    ''' replacements and closes it before returning.
    ''' </summary>
    Private Sub VervangingMetOptiesUitvoeren(ZoektermParam As String, OptieParam1 As String, _
        OptieParam2 As String, OptieParam3 As String, _
        Optional UitlegParam As String = "", Optional MetBegingrensParam As Boolean = False, _
        Optional MetEindgrensParam As Boolean = False)
        vervangForm = New VervangMetOptiesVenster(ZoektermParam, OptieParam1, OptieParam2, OptieParam3, UitlegParam, MetBegingrensParam, MetEindgrensParam)
        vervangForm.VervangingenUitvoeren()
        vervangForm.Close()
    End Sub

    ''' <summary>
    ''' Loops over every hit from the current selection to the document end and inserts a comment at
    ''' each one. An exception shows its message and ends the search for this term only; the caller
    ''' continues with the next term.
    ''' </summary>
    Private Sub WoordZoekenEnOpmerkingToevoegen(ZoektermParam As String, OpmerkingParam As String, _
        MetWoordgrens As Boolean, MetHoofdletters As Boolean, Optional UitlegUrlParam As String = "")
        Dim co As Conversie
        Dim uitlegUri As Uri = Nothing

        verv = New Vervanging
        selectie = Globals.ThisAddIn.Application.Selection
        'Eerst de opmaakinstellingen resetten.
        verv.OpmaakVervangingResetten()
        ' Only the text, whole-word, case and wrap options are set here; every other Find option
        ' comes from the reset call above.
        With selectie.Find
            .Text = ZoektermParam
            .Wrap = Word.WdFindWrap.wdFindStop
            .MatchWholeWord = MetWoordgrens
            .MatchCase = MetHoofdletters
        End With
        selectie.Find.Execute()

        While selectie.Find.Found()

            Try
                'Opmerking toevoegen
                co = New Conversie
                ' The empty default, or any text that is not an absolute URI, fails TryCreate, so
                ' the comment is inserted without a link.
                If Uri.TryCreate(UitlegUrlParam, UriKind.Absolute, uitlegUri) Then
                    co.OpmerkingInvoegen(OpmerkingParam, uitlegUri)
                Else
                    uitlegUri = Nothing
                    co.OpmerkingInvoegen(OpmerkingParam, Nothing)
                End If

                selectie.MoveRight(Word.WdUnits.wdCharacter, 2) 'Eerst naar rechts voor de find op te starten, anders wordt dezelfde zin opnieuw doorzocht en dus opnieuw een foutmelding. 
                selectie.Find.Execute() 'Start opnieuw
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit While
            End Try

        End While

        ' When the window is split into more than one pane, the active pane is closed after the
        ' search.
        If Globals.ThisAddIn.Application.ActiveWindow.Panes.Count > 1 Then
            Globals.ThisAddIn.Application.ActiveWindow.ActivePane.Close()
        End If

        ' Resetting again leaves clean Find settings for whichever search runs next.
        verv.OpmaakVervangingResetten()
    End Sub

    ''' <summary>
    ''' Finds the trigger as a whole word, widens the selection to its sentence and compares every
    ''' word in it, lower-cased, against the list. Each matching word adds one comment. Example: in
    ''' "Daarnaast kun je ook verder kijken." with trigger "ook", both "daarnaast" and "verder"
    ''' match, giving two comments.
    ''' </summary>
    Private Sub WoordcombinatieZoekenEnOpmerkingToevoegen(TriggerwoordParam As String, CombinatiewoordenParam As ArrayList, OpmerkingParam As String, Optional UitlegUrlParam As String = "")
        Dim co As Conversie
        Dim uitlegUri As Uri = Nothing

        verv = New Vervanging
        selectie = Globals.ThisAddIn.Application.Selection

        'Eerst de opmaakinstellingen resetten.
        verv.OpmaakVervangingResetten()
        With selectie.Find
            .Text = TriggerwoordParam
            .MatchWholeWord = True 'Voor de speciale dubbele Ook
            .Wrap = Word.WdFindWrap.wdFindStop
        End With
        selectie.Find.Execute()

        Dim combinatiewoord As String
        Dim j As Int16

        While selectie.Find.Found()
            ' Collapsing to the start of the match before expanding makes the selection cover
            ' exactly the sentence containing the trigger.
            selectie.Collapse()
            selectie.Expand(Word.WdUnits.wdSentence)
            For j = 1 To selectie.Words.Count 'Verschuivingen ondervangen door eerst alle woorden in de zin te onderzoeken
                ' Leaving the loop when j reaches Count keeps Words.Item(j + 1) in range, so the
                ' sentence's last word item is never compared itself.
                If j >= selectie.Words.Count Then Exit For
                'Hoofdletterongevoelig vergelijken
                combinatiewoord = selectie.Words.Item(j).Text.ToLower().Trim()
                ' A two-word entry such as "net als" is matched with the next word item.
                If CombinatiewoordenParam.Contains(combinatiewoord) OrElse CombinatiewoordenParam.Contains(combinatiewoord & " " & selectie.Words.Item(j + 1).Text.ToLower().Trim()) Then
                    Try
                        'Opmerking toevoegen
                        co = New Conversie
                        If Uri.TryCreate(UitlegUrlParam, UriKind.Absolute, uitlegUri) Then
                            co.OpmerkingInvoegen(OpmerkingParam, uitlegUri)
                        Else
                            uitlegUri = Nothing
                            co.OpmerkingInvoegen(OpmerkingParam, Nothing)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        ' An exception ends the search for this trigger entirely, not just the
                        ' current sentence.
                        Exit While
                    End Try
                End If
            Next
            ' Steps right by one word before searching again, so the next Execute continues from
            ' there instead of stopping at the same spot.
            selectie.MoveRight(Word.WdUnits.wdWord, 1) 'Naar rechts verplaatsen
            selectie.Find.Execute() 'Start opnieuw
        End While

        If Globals.ThisAddIn.Application.ActiveWindow.Panes.Count > 1 Then
            Globals.ThisAddIn.Application.ActiveWindow.ActivePane.Close()
        End If

        verv.OpmaakVervangingResetten()
    End Sub

#End Region

End Module
