' Drives the stages of a language-correction pass on the active Word document and records each
' stage in a comment property through BestandsEigenschap. Every routine first reloads the shared
' doc field from the active document, so none depends on an earlier call. The two closing routines
' rename the file by prefix, save, close and then delete the file under its old name; Afsluiten
' falls back to the provisional close while comments remain.
Imports Microsoft.Office.Interop.Word
Imports System.Windows.Forms

Module Taalcorrectie
    Private doc As Document


    Sub Uitvoeren()
        'Variabelen initialiseren
        doc = Globals.ThisAddIn.Application.ActiveDocument

        'Geval 1: we werken hier op doc-niveau, dus het oproepen van de oude finale tekst hoeft niet.
        'Geval 2: is alles terug v.d. BIN?
        Try
            ' An error in the final editing is logged and shown, but the replacement and spacing
            ' below still run.
            Eindredactie.Uitvoeren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        'Het vervangen van de BIN-spatiëring blijft staan, dit is immers ook verbetering van chiroterm
        doc.TrackRevisions = True
        Dim vervanger As New Vervanging
        vervanger.MetJokertekensVervangen("Je verdeelt de groep in <*> ploegen", "Je verdeelt", "Verdeel")
        doc.TrackRevisions = False

        Eindredactie.SpatiëringUitvoeren()

        MessageBox.Show("De BIN-spatiëring is toegepast.", My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Makes the document editable again and empties the status comment that the closing routines
    ''' fill.
    ''' </summary>
    Sub Resetten()

        'Variabelen initialiseren
        doc = Globals.ThisAddIn.Application.ActiveDocument


        doc.Final = False
        BestandsEigenschap.CommentSchrijven(String.Empty)
    End Sub

    Sub VoorlopigAfsluiten(ByVal BestandsnaamAanpassenParam As Boolean)

        'Variabelen initialiseren
        doc = Globals.ThisAddIn.Application.ActiveDocument

        Dim bestandsnaam As String = doc.Name
        Dim aangepasteBestandsnaam As String
        Dim pad As String = doc.Path

        ' The note is added before saving so it is stored in the file.
        BestandsEigenschap.CommentToevoegen(My.Resources.TaalcorrectieVoorlopigAfgerondString)

        If Not BestandsnaamAanpassenParam Then
            doc.Save()
            doc.Close()
        Else

            ' InStr returns 1 only for a name starting with the text: "ngl verslag.docx" is kept,
            ' "!!! verslag.docx" becomes "ngl verslag.docx".
            If InStr(bestandsnaam, "ngl") = 1 Then
                aangepasteBestandsnaam = bestandsnaam
            Else
                aangepasteBestandsnaam = "ngl " + bestandsnaam.Replace("!!! ", "")
            End If

            'Extra robustheid voor spaties
            aangepasteBestandsnaam = aangepasteBestandsnaam.Replace("  ", " ")

            doc.SaveAs(System.IO.Path.Combine(pad, aangepasteBestandsnaam))
            doc.Close()

            ' An unchanged name was overwritten in place by SaveAs, so only a renamed save leaves
            ' an old file to delete; a failed delete leaves both.
            If Not aangepasteBestandsnaam = bestandsnaam Then
                Try
                    System.IO.File.Delete(System.IO.Path.Combine(pad, bestandsnaam))
                Catch ex As Exception
                    MessageBox.Show("Verwijderen is mislukt, je hebt dus nog twee versies van dit bestand.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End Try
            End If
        End If

    End Sub

    Sub Afsluiten()

        'Variabelen initialiseren
        doc = Globals.ThisAddIn.Application.ActiveDocument

        ' Open comments block finalising: the note is saved and the user may close provisionally
        ' with the ngl prefix instead.
        If doc.Comments.Count > 0 Then
            BestandsEigenschap.CommentToevoegen(My.Resources.NogOpmerkingenString)
            doc.Save()
            If MessageBox.Show(My.Resources.FinaliserenMisluktString, My.Resources.InfoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                VoorlopigAfsluiten(True)
            End If
            Exit Sub
        Else
            BestandsEigenschap.CommentToevoegen(My.Resources.TaalcorrectieAfgewerktString)
            doc.Final = True

            Dim bestandsnaam As String = doc.Name
            Dim aangepasteBestandsnaam As String
            Dim gekopieerdeBestandsnaam As String
            Dim pad As String = doc.Path

            ' For example "!!! verslag.docx" gives "oké  verslag.docx", and "ngl verslag.docx"
            ' swaps only its first "ngl"; a name already containing "oké" anywhere is kept.
            If InStr(bestandsnaam, "!!!") = 1 Then
                aangepasteBestandsnaam = Replace(bestandsnaam, "!!!", "oké ")
            ElseIf InStr(bestandsnaam, "ngl ") = 1 Then
                aangepasteBestandsnaam = Replace(bestandsnaam, "ngl", "oké", 1, 1).Replace("!!! ", "")
            Else
                If Not InStr(bestandsnaam, "oké") > 0 Then
                    aangepasteBestandsnaam = "oké " + bestandsnaam
                Else
                    aangepasteBestandsnaam = bestandsnaam
                End If
            End If
            ' Collapses the doubled space from the "!!!" swap and gives the name the .doc
            ' extension matching the wdFormatDocument save below.
            aangepasteBestandsnaam = aangepasteBestandsnaam.Replace("  ", " ").Replace(".docx", ".doc")

            doc.SaveAs(System.IO.Path.Combine(pad, aangepasteBestandsnaam), WdSaveFormat.wdFormatDocument)
            doc.Close()

            If Not aangepasteBestandsnaam = bestandsnaam Then
                Try
                    System.IO.File.Delete(System.IO.Path.Combine(pad, bestandsnaam))
                Catch ex As Exception
                    MessageBox.Show("Verwijderen is mislukt, je hebt dus nog twee versies van dit bestand.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End Try
            End If

            ' The copy is taken from the file just saved and closed; a failure here leaves that
            ' renamed file in place.
            Try
                Dim DialoogvensterBestand As New System.Windows.Forms.SaveFileDialog
                With DialoogvensterBestand
                    .Title = "Nagelezen bestand kopiëren naar ..."
                    .FileName = aangepasteBestandsnaam
                End With
                If DialoogvensterBestand.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    gekopieerdeBestandsnaam = DialoogvensterBestand.FileName
                    ' The dialog has asked before an existing target is overwritten. Cancelling
                    ' copies nothing.
                    System.IO.File.Copy(System.IO.Path.Combine(pad, aangepasteBestandsnaam), gekopieerdeBestandsnaam, True)
                End If
            Catch ex As Exception
                MessageBox.Show("Kopiëren is mislukt, je zult het bestand dus zelf nog in de werkmap moeten zetten.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try

        End If

    End Sub

End Module
