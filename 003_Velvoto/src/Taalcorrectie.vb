Imports Microsoft.Office.Interop

Module Taalcorrectie
    Private doc As Word.Document


#Region "Routines"
    ''' <summary>
    ''' Runs the final-edit checks, then the template rewording, then the spacing, always in that
    ''' order on the active document.
    ''' </summary>
    Public Sub Uitvoeren()
        '2007-11-04: Nieuwe routine
        '2009-02-12: Wordversie ondersteund.
        doc = Globals.ThisAddIn.Application.ActiveDocument

        ' A failure in the final-edit checks is logged and shown, but the rewording and spacing
        ' below still run.
        Try
            Eindredactie.Uitvoeren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        'Sjabloonvervangingen doen
        doc.TrackRevisions = True
        ' Only this rewording runs with revision tracking on, so it shows as a tracked change
        ' while the spacing does not.
        Dim verv As New Vervanging
        verv.MetJokertekensVervangen("Je verdeelt de groep in <*> ploegen", "Je verdeelt", "Verdeel")
        doc.TrackRevisions = False

        'Typografische spatiëring uitvoeren
        Eindredactie.SpatiëringUitvoeren()

        MessageBox.Show("De BIN-spatiëring is toegepast.", My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Undoes a finalised state: clears the read-only final mark and blanks the status comment.
    ''' </summary>
    Public Sub Resetten()
        '2009-02-12: Eigen routine voor gemaakt
        doc = Globals.ThisAddIn.Application.ActiveDocument
        doc.Final = False
        CommentSchrijven("")
    End Sub

    Public Sub VoorlopigAfsluiten()
        '2009-02-12: Routine om niet-lege comment bij afsluiten op te vangen
        doc = Globals.ThisAddIn.Application.ActiveDocument

        Dim HuidigeBestandsnaam = doc.Name
        Dim NieuweBestandsnaam As String
        Dim HuidigeMap = doc.Path
        CommentSchrijven(My.Resources.TaalcorrectieVoorlopigAfgerondString)

        ' InStr is 1-based, so 1 means the name starts with "ngl".
        If InStr(HuidigeBestandsnaam, "ngl") = 1 Then
            'Bestand met "ngl xxx" bewaren als "ngl xxx"
            NieuweBestandsnaam = HuidigeBestandsnaam
        Else
            'Bestand met "!!! xxx" of zelfs "xxx" bewaren als "ngl xxx"
            NieuweBestandsnaam = "ngl " & HuidigeBestandsnaam.Replace("!!! ", "")
        End If
        ' Collapses the double space left by prefixing or by removing "!!!".
        NieuweBestandsnaam = NieuweBestandsnaam.Replace("  ", " ")

        'Bewaren als gewoon document
        doc.SaveAs(FileName:=IO.Path.Combine(HuidigeMap, NieuweBestandsnaam))

        'Vorige tester ("oké") verwijderen
        doc.Close()
        ' Deletes only when the name changed; otherwise this would delete the file just saved.
        If NieuweBestandsnaam <> HuidigeBestandsnaam Then
            Try
                IO.File.Delete(IO.Path.Combine(HuidigeMap, HuidigeBestandsnaam))
            Catch ex As Exception
                MessageBox.Show("Verwijderen is mislukt, je hebt dus nog twee versies van dit bestand.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Public Sub Afsluiten()
        '2007-11-06: Nagelezen status nagaan
        '2007-11-13: Tweede "Kopieer"-parameter verwijderd, commentaar toegevoegd
        '2007-11-15: Naamgevingsconventie aangepast
        '2009-02-12: Weigeren te sluiten
        '2009-02-12: Aangepast naar naginteken
        '2009-02-12: Andere versienota
        '2010-01-03: Foutoplossing voor parameter FileDialogType.SaveFile
        '2010-02-01: Comment ook weergeven bij voorlopig sluiten door afsluitcheck, en andersom
        doc = Globals.ThisAddIn.Application.ActiveDocument

        ' Open comments block finalising: a note is saved into the document and the user may close
        ' it as provisional instead; it is never marked final here.
        If doc.Comments.Count > 0 Then
            CommentSchrijven(My.Resources.NogOpmerkingenString)
            doc.Save()
            If MessageBox.Show(My.Resources.FinaliserenMisluktString, My.Resources.InfoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                VoorlopigAfsluiten()
            End If
            Exit Sub
        End If

        CommentSchrijven(My.Resources.TaalcorrectieAfgewerktString)

        ' Set before saving so the saved file carries the final mark.
        doc.Final = True
        Dim HuidigeBestandsnaam = doc.Name
        Dim NieuweBestandsnaam As String
        Dim NieuweBestandspad As String
        Dim HuidigeMap = doc.Path

        ' "!!! verslag.docx" becomes "oké  verslag.docx", then "oké verslag.doc" after the cleanup
        ' below.
        If InStr(HuidigeBestandsnaam, "!!!") = 1 Then
            'Bestand met "!!! xxx" bewaren als "oké xxx"
            NieuweBestandsnaam = Replace(HuidigeBestandsnaam, "!!!", "oké ")
        ElseIf InStr(HuidigeBestandsnaam, "ngl ") = 1 Then
            'Bestand met "ngl xxx" bewaren als "oké xxx"
            NieuweBestandsnaam = Replace(HuidigeBestandsnaam, "ngl", "oké", 1, 1).Replace("!!! ", "")
        ElseIf InStr(HuidigeBestandsnaam, "oké") <= 0 Then
            'Bestand met "xxx" bewaren als "oké xxx"
            NieuweBestandsnaam = "oké " & HuidigeBestandsnaam
        Else
            NieuweBestandsnaam = HuidigeBestandsnaam
        End If
        ' The file is saved in the binary .doc format, so a .docx extension is renamed to match.
        NieuweBestandsnaam = NieuweBestandsnaam.Replace("  ", " ").Replace(".docx", ".doc")

        'Bewaren als gewoon document
        doc.SaveAs(FileName:=IO.Path.Combine(HuidigeMap, NieuweBestandsnaam), _
                    FileFormat:=Word.WdSaveFormat.wdFormatDocument)

        'Vorige tester ("oké") verwijderen
        doc.Close()
        If NieuweBestandsnaam <> HuidigeBestandsnaam Then
            Try
                IO.File.Delete(IO.Path.Combine(HuidigeMap, HuidigeBestandsnaam))
            Catch ex As Exception
                MessageBox.Show("Verwijderen is mislukt, je hebt dus nog twee versies van dit bestand.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If

        'Kopiëren
        Try
            Dim SaveFileDialog1 As New SaveFileDialog

            With SaveFileDialog1
                .Title = "Nagelezen bestand kopiëren naar ..."
                .FileName = NieuweBestandsnaam
            End With
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                NieuweBestandspad = SaveFileDialog1.FileName
                ' Copies the renamed file, overwriting any existing file at the chosen path.
                IO.File.Copy(IO.Path.Combine(HuidigeMap, NieuweBestandsnaam), NieuweBestandspad, True)
            End If
        Catch ex As Exception
            MessageBox.Show("Kopiëren is mislukt, je zult het bestand dus zelf nog in de werkmap moeten zetten.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
#End Region

End Module
