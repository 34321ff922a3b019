' Runs the final editing pass of a Word add-in over the active document. Uitvoeren switches off
' revision tracking and normalises apostrophes. It then runs a fixed chain of Vervanging steps and
' XML-configured replacements, logging each outcome as a note in the document's built-in Comments
' property. Other entry points adjust spacing, attach review comments to stock phrases and word
' combinations, count words into a DataTable, and finalise by saving a renamed .doc copy. The
' module fields doc, verv, selectie and xdoc are shared and reassigned by these routines, and the
' notes written now are what a later Uitvoeren reads to decide whether to ask before starting
' over.
Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions
Imports System.Xml

Module Eindredactie
    Private Const AUTOMATISCHE_EINDREDACTIE_VOLTOOID As String = "Automatische eindredactie voltooid"
    Private Const EINDREDACTIE_VOLTOOID As String = "Eindredactie voltooid"
    ''' <summary>
    ''' Holds the most recent window built by VervangingMetOptiesUitvoeren; each configured rule
    ''' replaces it with a new instance.
    ''' </summary>
    Private vervangForm As VervangMetOptiesVenster
    ''' <summary>
    ''' Replaced with a new Vervanging before nearly every step, so a step does not reuse the
    ''' instance an earlier step worked with.
    ''' </summary>
    Private verv As Vervanging
    Private selectie As Word.Selection
    Private doc As Word.Document
    ''' <summary>
    ''' Loaded by AutomatischVervangen; Load replaces the previous content, so one instance serves
    ''' every run.
    ''' </summary>
    Private ReadOnly xdoc As New XmlDocument
    ''' <summary>
    ''' Snapshot of the document's Comments property taken near the start of Uitvoeren; later
    ''' checks, such as whether replacements already succeeded, read this snapshot rather than the
    ''' property as updated during the run.
    ''' </summary>
    Private comments As String = String.Empty

    ''' <summary>
    ''' Steps run in a fixed order and each has its own Try, so a failing step logs its failure
    ''' note, sets hadFouten and lets the rest still run; only the confirmation dialogs at the start
    ''' can stop the run.
    ''' </summary>
    Public Sub Uitvoeren()
        WeergaveRegelen()
        doc = Globals.ThisAddIn.Application.ActiveDocument
        ' Tracking is switched off so the bulk replacements land as plain edits instead of
        ' revisions; it is switched off again at the end.
        doc.TrackRevisions = False
        HyperlinksVerwijderen()

        verv = New Vervanging
        ' Curly single quotes become a straight apostrophe before any other rule runs, so later
        ' searches only need to match the straight form.
        verv.Vervangen("‘", "'", False)
        verv.Vervangen("’", "'", False)

        ' The existing progress notes decide how the run starts: notes from the first language
        ' pass or from an earlier final edit make the user confirm a restart, and answering No
        ' ends the run before any further change.
        If doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value IsNot Nothing Then
            Dim meldingString As String
            comments = doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString

            If InStr(comments, My.Resources.TaalcorrectieAfgewerktString) > 0 OrElse InStr(comments, My.Resources.TaalcorrectieVoorlopigAfgerondString) > 0 Then 'bestand is bezig met de eerste redactie...
                meldingString = String.Format(My.Resources.TaalcorrectieResettenString, Environment.NewLine, doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString)
                If MessageBox.Show(meldingString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Return
                End If
                ' A confirmed restart records the start note through CommentSchrijven, while a
                ' document without these notes gets it through CommentToevoegen.
                CommentSchrijven(My.Resources.EindredactieBegonnenString)
            ElseIf InStr(comments, My.Resources.AutomatischeEindredactieUitgevoerdString) > 0 OrElse InStr(comments, My.Resources.EindredactieAfgerondString) > 0 Then 'bestand is bezig met de eindredactie..
                meldingString = String.Format(My.Resources.EindredactieResettenString, Environment.NewLine, doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString)
                If MessageBox.Show(meldingString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Return
                End If
                CommentSchrijven(My.Resources.EindredactieBegonnenString)
            ElseIf InStr(comments, My.Resources.TaalcorrectieVoorlopigAfgerondString) <= 0 Then
                CommentToevoegen(My.Resources.EindredactieBegonnenString)
            End If
        Else
            CommentToevoegen(My.Resources.EindredactieBegonnenString)
        End If

        ' Set by any failed step; at the end it decides between the error box and writing the
        ' completed note.
        Dim hadFouten As Boolean = False
        Try
            verv = New Vervanging
            verv.UurnotatieVervangen()
            CommentToevoegen(My.Resources.UurnotatieGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.UurnotatieMisluktString)
            hadFouten = True
        End Try

        Try
            verv = New Vervanging
            verv.TelefoonnummernotatieVervangen()
            CommentToevoegen(My.Resources.TelNrNotatieGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.TelNrNotatieMisluktString)
            hadFouten = True
        End Try

        Try
            verv = New Vervanging
            verv.SuperscriptInRangtelwoordenVervangen()
            CommentToevoegen(My.Resources.SuperscriptInRangtelwoordenGeluktString)
        Catch ex As Exception
            CommentToevoegen(My.Resources.SuperscriptInRangtelwoordenMisluktString)
            hadFouten = True
        End Try

        Try
            ' If the snapshot shows the replacements succeeded before, the user may skip them;
            ' Exit Try leaves this block without running AutomatischVervangen or logging success,
            ' and the run continues with the feedback step.
            If InStr(comments, My.Resources.VervangingenGeluktString) > 0 Then
                If MessageBox.Show(My.Resources.VervangingenOpnieuwString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Exit Try
                End If
            End If

            AutomatischVervangen()
            CommentToevoegen(My.Resources.VervangingenGeluktString)
        Catch ex As Exception
            CommentToevoegen("Automatische vervangingen mislukt")
            hadFouten = True
        End Try

        Try
            'foutenmeldingen?
            VervangingsfeedbackToevoegen()
        Catch ex As Exception
            CommentToevoegen("Vervangingsfeedback toevoegen mislukt")
            hadFouten = True
        End Try

        ' Only a run without any failed step records the automatic-edit-done note, which a later
        ' Uitvoeren treats as an edit in progress and asks about.
        If hadFouten Then
            MessageBox.Show(My.Resources.EindredactieFoutenString, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Else
            CommentSchrijven(My.Resources.AutomatischeEindredactieUitgevoerdString)
        End If
        ' Shows the Comments property as it stands now, so the user sees every note logged during
        ' this run.
        MessageBox.Show(doc.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value.ToString, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        doc.TrackRevisions = False
        ' Moves the cursor to the start of the document, leaving the selection moved by the
        ' searches at a known place.
        Globals.ThisAddIn.Application.Selection.HomeKey(Word.WdUnits.wdStory)
    End Sub

    Public Sub SpatiëringUitvoeren()
        verv = New Vervanging
        verv.Vervangen("  ", " ", False) 'dubbele spatie naar enkele
        verv.Vervangen(" .", ".", False)
        ' Example, if each call replaces every occurrence: "einde ..." lost its space at the " ."
        ' step and became "einde..."; this step restores "einde ...".
        verv.Vervangen("...", " ...", False) 'Spatie voeren vóór de punten van weglatingsteken
        verv.Vervangen("  ...", " ...", False) 'dubbele spatie
        verv.Vervangen(" :", ":", False)
        verv.Vervangen(" !", "!", False)
        verv.Vervangen(" ?", "?", False)
        verv.Vervangen("( ", "(", False)
        verv.Vervangen(" )", ")", False)
    End Sub

    ''' <summary>
    ''' Collapses double spaces first, then widens the space after ., ? and ! to two; reversing the
    ''' order would let the collapse undo the widening. Two collapse passes turn a run of four
    ''' spaces into one when each pass halves non-overlapping pairs.
    ''' </summary>
    Public Sub DortatraSpatiëringUitvoeren()
        verv = New Vervanging
        verv.Vervangen("  ", " ", False) 'dubbele spatie eruit
        verv.Vervangen("  ", " ", False) 'dubbele spatie eruit
        verv.Vervangen(". ", ".  ", False)
        verv.Vervangen("? ", "?  ", False)
        verv.Vervangen("! ", "!  ", False)

        ' The Vervanging punctuation rules run after the spacing change, the same rules
        ' AutomatischVervangen starts with.
        verv.LeestekenFoutenVervangen()
    End Sub

    ''' <summary>
    ''' Finalises the active document: the completion note is written and the file saved first, so
    ''' even a refused finalisation keeps that note.
    ''' </summary>
    Public Sub Afsluiten()
        Dim filename As String
        Dim pad As String
        Dim nieuwenaam As String

        doc = Globals.ThisAddIn.Application.ActiveDocument
        CommentSchrijven(My.Resources.EindredactieAfgerondString)

        doc.Save()

        ' Review comments still in the document block finalising; answering Yes only closes the
        ' already saved document, No leaves it open.
        If doc.Comments.Count > 0 Then
            If MessageBox.Show(My.Resources.FinaliserenMisluktString, My.Resources.FoutString, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                doc.Close()
            End If
        Else 'finaliseerfunctionaliteit:
            filename = doc.Name
            pad = doc.Path

            'toevoegen van "!!! " (drie keer uitroepteken met spatie) aan de bestandsnaam als deze er nog niet in voorkomt
            If InStr(filename, "!!!") = 1 Then
                nieuwenaam = filename
            Else
                nieuwenaam = "!!! " & filename
            End If

            'verwijderen dubbele spaties
            nieuwenaam = nieuwenaam.Replace("  ", " ").Replace(".docx", ".doc")

            ' Example: "Tekst.docx" becomes "!!! Tekst.doc" and is saved in the binary Word
            ' 97-2003 format that matches the new extension; a name already starting with "!!! "
            ' and ending in .doc keeps its name, so SaveAs overwrites it in place.
            doc.SaveAs(Path.Combine(pad, nieuwenaam), Word.WdSaveFormat.wdFormatDocument)
            ' Closing first means the original file is no longer held open by Word when it is
            ' deleted below.
            doc.Close()

            ' Only a renamed save leaves an old file behind; a delete failure is raised as an
            ' ApplicationException with the resource message for the caller to handle.
            If filename <> nieuwenaam Then
                Try
                    File.Delete(Path.Combine(pad, filename))
                Catch ex As Exception
                    Throw New ApplicationException(My.Resources.VerwijderenMisluktString)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call scans for one fixed phrase and attaches the given note as a comment to every hit;
    ''' no explanation link is passed, so these comments carry none. Each search runs forward from
    ''' the current selection and stops at the document end.
    ''' </summary>
    Public Sub RedactiefeedbackGeven()
        WoordZoekenEnOpmerkingToevoegen("dat ietsje meer", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("dat tikkeltje extra", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("dat tikkeltje meer", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("net ietsje meer", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("Maar hoe begin je daar nu aan?", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("Hoog tijd om ", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("Aan jou om ", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("tips en tricks", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("veel leesplezier", My.Resources.ClichéWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("veel leesgenot", My.Resources.ClichéWaarschuwingString)


        'Uitleg volgende woorden toevoegen
        WoordZoekenEnOpmerkingToevoegen("wat betreft", My.Resources.WatBetreftUitlegString)
        WoordZoekenEnOpmerkingToevoegen("als Dortatra", My.Resources.AlsDortatraUitlegString)

        'Url's volgende woorden toevoegen
        WoordZoekenEnOpmerkingToevoegen("www.", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("utm_source=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("utm_medium=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("utm_term=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("utm_content=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("utm_campaign=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("fb_source=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("ref=bookmarks", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("fb_action_ids=", My.Resources.UrlVerkortingUitlegString)
        WoordZoekenEnOpmerkingToevoegen("fb_action_types=", My.Resources.UrlVerkortingUitlegString)


        'Bron waarschuwingen toevoegen
        WoordZoekenEnOpmerkingToevoegen("onderzoek wijst uit", My.Resources.BronvermeldingWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("onderzoek toont aan", My.Resources.BronvermeldingWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("onderzoek wijst uit", My.Resources.BronvermeldingWaarschuwingString)

        'Stopwoorden datagebonden toevoegen
        WoordZoekenEnOpmerkingToevoegen("ook", My.Resources.StopwoordWaarschuwingString)
        WoordZoekenEnOpmerkingToevoegen("eigenlijk", My.Resources.StopwoordWaarschuwingString)

    End Sub

    ''' <summary>
    ''' Counts how often each word occurs in the active document, case-insensitively, returning one
    ''' row per distinct word. Example: "De de DE." gives a single row "de" with Aantal 3, while the
    ''' period is skipped.
    ''' </summary>
    Public Function WoordenTellen() As DataTable
        Dim dt As New DataTable

        With dt.Columns
            .Add("Woord", GetType(String))
            .Add("Aantal", GetType(Integer))
        End With

        Dim woord As String

        doc = Globals.ThisAddIn.Application.ActiveDocument

        Dim rij As DataRow
        Dim i As Integer
        ' Word collections are 1-based, hence the loop from 1; each token is trimmed and
        ' lower-cased before the test so "De " and "de" land in the same row.
        For i = 1 To doc.Words.Count
            woord = doc.Words(i).Text.Trim.ToLower

            ' Only plain ASCII letters qualify, so words with accents, digits or hyphens are not
            ' counted, nor tokens that trim to nothing, such as spaces and paragraph marks.
            Dim isValid As Boolean = Regex.IsMatch(woord, "^[A-Za-z]+$")

            If isValid Then
                ' Single quotes are doubled to keep the filter expression valid; each lookup scans
                ' the table, so the cost grows with the number of distinct words.
                Dim result() As DataRow = dt.Select(String.Format("Woord = '{0}'", Replace(woord, "'", "''")))
                If result.Length = 0 Then
                    rij = dt.NewRow()
                    rij.Item("Woord") = woord
                    rij.Item("Aantal") = 1
                    dt.Rows.Add(rij)
                Else
                    ' Aantal comes back as Object and is converted before adding one.
                    result(0).Item("Aantal") = CType(result(0).Item("Aantal"), Integer) + 1
                End If
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Fixed punctuation rules run first, then the rule sets from VerbeteringsInstellingen.xml in
    ''' the configured folder, in the order of the regions below. Errors other than a missing file,
    ''' such as malformed XML, are left to the caller, where Uitvoeren logs the replacements as
    ''' failed.
    ''' </summary>
    Friend Sub AutomatischVervangen()

        verv = New Vervanging

        verv.LeestekenFoutenVervangen()

        Dim verbeteringenXpad As String = My.Settings.Verbeteringsinstellingenpad

        Try
            ' The existence check covers the usual case; the catch covers the file vanishing
            ' between the check and Load. Either way the message is shown and nothing from the
            ' file is applied.
            If File.Exists(Path.Combine(verbeteringenXpad, "VerbeteringsInstellingen.xml")) Then
                xdoc.Load(Path.Combine(verbeteringenXpad, "VerbeteringsInstellingen.xml"))
            Else
                MessageBox.Show(My.Resources.InstellingenAutomatischVervangenOntbrekenString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Catch ex As FileNotFoundException
            MessageBox.Show(My.Resources.InstellingenAutomatischVervangenOntbrekenString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        Dim node As XmlNode
        Dim nodes As XmlNodeList
        Dim xpath As String

#Region "Vervangen zonder meer"

        'Vervangen zonder meer (ook als het een deel van een woord is)
        xpath = String.Format("Vervangingen/ZonderMeer/Vervanging")
        nodes = xdoc.SelectNodes(xpath)
        ' Child elements are read by position: search text first, replacement second. Whitespace
        ' between elements is not loaded as nodes by default, but an XML comment inside an element
        ' would count as a child and shift the positions.
        For Each node In nodes
            ' InnerText here, InnerXml in the other rule kinds: there an entity such as &amp;
            ' reaches the search as written, not as its character.
            verv.Vervangen(node.FirstChild.InnerText, node.ChildNodes(1).InnerText, False)
        Next

        'Vervangen zonder meer, met 1 hoofdletter
        xpath = String.Format("Vervangingen/ZonderMeer/HoofdletterVervanging")
        nodes = xdoc.SelectNodes(xpath)
        For Each node In nodes
            ' Same layout as above; True is passed as the third argument for this rule kind.
            verv.Vervangen(node.FirstChild.InnerText, node.ChildNodes(1).InnerText, True)
        Next

        'Vervangen zonder meer, met woordgrens begin / einde
        xpath = String.Format("Vervangingen/ZonderMeer/WoordgrensVervanging")
        nodes = xdoc.SelectNodes(xpath)
        For Each node In nodes
            ' Four children: search, replacement, then two Boolean flags for the start and end
            ' word boundary. CType from String accepts "True" or "False" in any case and numeric
            ' text; anything else throws and ends the remaining rules.
            verv.MetWoordgrensVervangen(node.FirstChild.InnerXml, node.ChildNodes(1).InnerXml, CType(node.ChildNodes(2).InnerXml, Boolean), CType(node.ChildNodes(3).InnerXml, Boolean), False)
        Next

#End Region

#Region "Vervangen met opties"

        'Vervangingen met opties (in case sensitive of niet en hoofdletter gevoelig zoals de blokletter-i of niet)
        xpath = String.Format("Vervangingen/MetOpties/Vervanging")
        nodes = xdoc.SelectNodes(xpath)
        For Each node In nodes
            Dim uitleg As String
            ' The fifth child, an explanation text, is optional; the first four are required,
            ' since a missing one comes back as Nothing and reading its InnerXml throws, ending
            ' the remaining rules.
            If node.ChildNodes.Count >= 5 Then
                uitleg = node.ChildNodes(4).InnerXml
            Else
                uitleg = String.Empty
            End If
            VervangingMetOptiesUitvoeren(node.FirstChild.InnerXml, node.ChildNodes(1).InnerXml, node.ChildNodes(2).InnerXml, node.ChildNodes(3).InnerXml, uitleg)
        Next

        'Vervangen met opties, leestekens of spaties zijn opgenomen
        xpath = String.Format("Vervangingen/MetOpties/WoordgrensVervanging")
        nodes = xdoc.SelectNodes(xpath)
        For Each node In nodes
            Dim uitleg As String
            ' Layout: search, three option values, the start and end boundary flags, then an
            ' optional explanation as the seventh child.
            If node.ChildNodes.Count >= 7 Then
                uitleg = node.ChildNodes(6).InnerXml
            Else
                uitleg = String.Empty
            End If
            VervangingMetOptiesUitvoeren(node.FirstChild.InnerXml, node.ChildNodes(1).InnerXml, node.ChildNodes(2).InnerXml, node.ChildNodes(3).InnerXml, uitleg, CType(node.ChildNodes(4).InnerXml, Boolean), CType(node.ChildNodes(5).InnerXml, Boolean))
        Next

#End Region

    End Sub

    ''' <summary>
    ''' Two passes: a comment with an explanation URL on sentences containing the whole word "foto"
    ''' together with a form of "trekken", and one on sentences where whole-word "ook" meets
    ''' daarnaast, verder or bovendien. The trigger words are lower case because sentence words are
    ''' lower-cased before ArrayList.Contains, which compares case-sensitively.
    ''' </summary>
    Friend Sub VervangingsfeedbackToevoegen()
        'Bij welke woorden moet een feedback opmerking worden toegevoegd?
        Dim triggerwoorden As New ArrayList
        With triggerwoorden
            .Add("trekken")
            .Add("trek")
            .Add("trekt")
            .Add("trok")
            .Add("getrokken")
        End With

        WoordcombinatieZoekenEnOpmerkingToevoegen("foto", triggerwoorden, My.Resources.FotoTrekkenUitlegString, My.Resources.FotoTrekkenUrlString)

        'reset
        'Bij welke combinaties?
        triggerwoorden = New ArrayList
        With triggerwoorden
            .Add("daarnaast")
            .Add("verder")
            .Add("bovendien")
        End With
        WoordcombinatieZoekenEnOpmerkingToevoegen("ook", triggerwoorden, My.Resources.DubbeleOokUitlegString)
    End Sub

    ''' <summary>
    ''' Builds a fresh window for each rule with its search term, three option values, explanation
    ''' and boundary flags, runs its replacements and closes it; the window does the actual
    ''' replacing.
    ''' </summary>
    Private Sub VervangingMetOptiesUitvoeren(ByVal ZoektermParam As String, ByVal OptieParam1 As String, ByVal OptieParam2 As String, ByVal OptieParam3 As String, Optional ByVal UitlegParam As String = "", Optional ByVal MetBegingrensParam As Boolean = False, Optional ByVal MetEindgrensParam As Boolean = False)
        vervangForm = New VervangMetOptiesVenster(ZoektermParam, OptieParam1, OptieParam2, OptieParam3, UitlegParam, MetBegingrensParam, MetEindgrensParam)
        vervangForm.VervangingenUitvoeren()
        vervangForm.Close()
    End Sub

    ''' <summary>
    ''' Switches the active window to print layout and best-fit zoom before the automatic edits
    ''' start.
    ''' </summary>
    Private Sub WeergaveRegelen()
        With Globals.ThisAddIn.Application.ActiveWindow
            .View.Type = Word.WdViewType.wdPrintView
            .ActivePane.View.Zoom.PageFit = Word.WdPageFit.wdPageFitBestFit
        End With
    End Sub

    ''' <summary>
    ''' Finds each occurrence of a fixed phrase and anchors a comment to it through Conversie. The
    ''' explanation link is attached only when UitlegUrlParam parses as an absolute URI; the empty
    ''' default fails that test, so the comment gets no link.
    ''' </summary>
    Private Sub WoordZoekenEnOpmerkingToevoegen(ByVal ZoektermParam As String, ByVal OpmerkingParam As String, Optional ByVal UitlegUrlParam As String = "")
        verv = New Vervanging
        selectie = Globals.ThisAddIn.Application.Selection

        ' reset
        verv.OpmaakVervangingResetten()

        With selectie.Find
            .Text = ZoektermParam
            ' wdFindStop ends the search at the document end instead of wrapping, which is what
            ' lets the While loop end once Found becomes False.
            .Wrap = Word.WdFindWrap.wdFindStop
            .Execute()
        End With
        While selectie.Find.Found
            Try
                Dim conv As Conversie = New Conversie
                Dim uitlegUri As Uri = Nothing
                If Uri.TryCreate(UitlegUrlParam, UriKind.Absolute, uitlegUri) Then
                    conv.OpmerkingInvoegen(OpmerkingParam, uitlegUri)
                Else
                    uitlegUri = Nothing
                    conv.OpmerkingInvoegen(OpmerkingParam, Nothing)
                End If
                ' Moving right before the next Execute makes the search continue past the current
                ' hit rather than finding it again.
                selectie.MoveRight(Word.WdUnits.wdCharacter, 2)
                selectie.Find.Execute()
            Catch ex As Exception
                ' A failure shows its message and stops the search for this phrase; the caller
                ' goes on with the next phrase.
                MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit While
            End Try
        End While

        ' Closes any extra pane, such as a comments pane, that the inserted comments may have
        ' opened, so the window returns to a single pane.
        If Globals.ThisAddIn.Application.ActiveWindow.Panes.Count > 1 Then
            Globals.ThisAddIn.Application.ActiveWindow.ActivePane.Close()
        End If
        'nogmaals reset opmaaktype
        verv.OpmaakVervangingResetten()
    End Sub

    ''' <summary>
    ''' Searches TriggerwoordParam as a whole word, widens each hit to its sentence and adds a
    ''' comment for every sentence word found in CombinatiewoordenParam. Example: in "Hij trok een
    ''' foto." the word "trok " trims to "trok", matches, and one comment is added; two matching
    ''' words in one sentence give two comments.
    ''' </summary>
    Private Sub WoordcombinatieZoekenEnOpmerkingToevoegen(ByVal TriggerwoordParam As String, ByVal CombinatiewoordenParam As ArrayList, ByVal OpmerkingParam As String, Optional ByVal UitlegUrlParam As String = "")
        verv = New Vervanging
        selectie = Globals.ThisAddIn.Application.Selection
        ' reset
        verv.OpmaakVervangingResetten()

        With selectie.Find
            .Text = TriggerwoordParam
            .MatchWholeWord = True
            .Wrap = Word.WdFindWrap.wdFindStop
            .Execute()
        End With
        While selectie.Find.Found
            With selectie
                ' de start van het gevonden bereik instellen
                .Collapse()
                ' het gevonden bereik instellen
                .Expand(Word.WdUnits.wdSentence)
            End With
            Dim i As Short
            For i = 1 To selectie.Words.Count
                ' The loop stops before the last word of the sentence, which is usually its
                ' closing punctuation; a combination word in that last position is not checked.
                If i >= selectie.Words.Count Then
                    Exit For
                End If
                Dim woord As String = selectie.Words(i).Text.ToLower.Trim
                If CombinatiewoordenParam.Contains(woord) Then
                    Try
                        Dim conv As Conversie = New Conversie
                        Dim uitlegUri As Uri = Nothing
                        If Uri.TryCreate(UitlegUrlParam, UriKind.Absolute, uitlegUri) Then
                            conv.OpmerkingInvoegen(OpmerkingParam, uitlegUri)
                        Else
                            uitlegUri = Nothing
                            conv.OpmerkingInvoegen(OpmerkingParam, Nothing)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        ' Exit While leaves both the word loop and the search, ending the pass for
                        ' this trigger.
                        Exit While
                    End Try
                End If
            Next
            ' Moves off the sentence selection so the next Execute searches onward from there
            ' instead of matching the same hit.
            selectie.MoveRight(Word.WdUnits.wdWord, 1)
            selectie.Find.Execute()
        End While
        If Globals.ThisAddIn.Application.ActiveWindow.Panes.Count > 1 Then
            Globals.ThisAddIn.Application.ActiveWindow.ActivePane.Close()
        End If
        'nogmaals reset opmaaktype
        verv.OpmaakVervangingResetten()
    End Sub
End Module
