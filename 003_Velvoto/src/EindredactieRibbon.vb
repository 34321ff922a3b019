' Word add-in ribbon that wires each button to an editing helper. On load it registers a custom
' dictionary and, for a ClickOnce deployment, copies the deployed settings XML into the user's
' roaming application-data folder whenever that copy is older than the deployed one. Lookup
' buttons build a WebOpzoeking from a WebOpzoekingUrl resource and run it. Conversion buttons
' create a fresh Conversie and call one of its methods. Editing buttons call members of
' Eindredactie or Taalcorrectie or open a window. Most handlers log exceptions through Foutlogger
' and show the message. InstellingenbestandKopiëren relies on path fields that
' InstellingenbestandControleren sets first.
Imports Microsoft.Office.Interop
Imports System.Deployment.Application
Imports System.IO
Imports Velvoto.My.Resources

Public Class EindredactieRibbon

    ''' <summary>
    ''' Replaced on every lookup click, so it only ever holds the most recent lookup.
    ''' </summary>
    Private opzoeking As WebOpzoeking
    ''' <summary>
    ''' Every handler that uses this field assigns a new Conversie right before its call, so no
    ''' state carries from one click to the next through it.
    ''' </summary>
    Private conv As Conversie
    ''' <summary>
    ''' Created on the first SchandpaalButton click and then kept, so later clicks reuse the same
    ''' window instance and its controls.
    ''' </summary>
    Private spv As SchandpaalVenster

#Region "Variabelen"
    Const IsTaalcorrectieversie As Boolean = False
    ''' <summary>
    ''' These three fields are filled only by InstellingenbestandControleren, and only when the
    ''' deployed settings file exists. InstellingenbestandKopiëren reads folderpad and
    ''' instellingenbestandspad, so it must run after them.
    ''' </summary>
    Dim folder As System.Environment.SpecialFolder
    Dim folderpad As String
    Dim instellingenbestandspad As String
#End Region

#Region "Ribbon initialisatie"
    Private Sub EindredactieRibbon_Load(ByVal sender As Object, _
           ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles Me.Load

        ' Any failure is caught inside WoordenboekImporteren, so loading goes on to the settings
        ' check and the visibility setup.
        WoordenboekImporteren("Chiroredactie.dic")
        InstellingenbestandControleren()

        'Alle optionele tabs verbergen.
        Tab3.Visible = False

        'Alle optionele knoppen en groepen verbergen.
        SchandpaalButton.Visible = False

        ' At load the editing group is shown and the language-correction group, the optional tab
        ' and the pillory button are hidden.
        RedactieGroup.Visible = True
        TaalcorrectieGroup.Visible = False
    End Sub
#End Region

#Region "Knoppenspecifieke code"

#Region "Opzoeken in de webpagina's van taalwebsites en woordenboeken"

    ''' <summary>
    ''' Each lookup handler follows the same two steps: construct with one URL resource, then run.
    ''' None of these handlers has its own Try/Catch, so an exception goes straight to the ribbon
    ''' host.
    ''' </summary>
    Private Sub VrtTaalButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VrtTaalButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.VrtTaal)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub GroeneBoekjeButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles GroeneBoekjeButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.GroeneBoekje)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub VanDaleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VanDaleButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.VanDale)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub GoogleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles GoogleButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.Google)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub WikiPediaButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WikiPediaButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.WikiPedia)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub TaaladviesButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaaladviesButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.Taaladvies)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub WoordenboekButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WoordenboekButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.WoordenOrg)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub SpreekwoordenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SpreekwoordenButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.Spreekwoorden)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub TaalTelefoonButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaaltelefoonButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.Taaltelefoon)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub SynoniemenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SynoniemenButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.SynoniemenNet)
        opzoeking.Uitvoeren()
    End Sub

    Private Sub EncycloButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EncycloButton.Click
        opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.Encyclo)
        opzoeking.Uitvoeren()
    End Sub

#End Region

#Region "Tekst converteren"

    ''' <summary>
    ''' Conversion handlers share one shape: a new Conversie, one method call, and on an exception a
    ''' log entry plus the exception text in an error box titled with FoutString.
    ''' </summary>
    Private Sub ConverteerOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsTekensConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub ConverteerNummeringButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerNummeringButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsNummersConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub TelefoonnummerButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TelefoonnummerButton.Click
        Try
            conv = New Conversie
            conv.TelefoonNummerConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

#Region "Tekst woorden selecteren\selecteren en onmiddellijk de tag toevoegen / verwijderen"
    Private Sub CodeKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeKaderButton.Click
        Try
            conv = New Conversie
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string when the user cancels, and that empty string is passed on
    ''' to CodeInvoegen unchanged.
    ''' </summary>
    Private Sub CustomCodeButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CustomCodeButton.Click
        Const vraagstelling As String = "Welke lay-outaanwijzing wil je rond de geselecteerde tekst zetten?"
        Dim tekst As String = InputBox(vraagstelling)
        CodeInvoegen(tekst)
    End Sub

    Private Sub CodeVetButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeVetButton.Click
        ' The formatting is applied to the whole selection before the layout instruction is added
        ' around it.
        Globals.ThisAddIn.Application.Selection.Font.Bold = True
        CodeInvoegen("vet")
    End Sub

    Private Sub CodeCursiefButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeCursiefButton.Click
        Globals.ThisAddIn.Application.Selection.Font.Italic = True
        CodeInvoegen("cursief")
    End Sub
#End Region

#Region "Nominalisering, nevenschikking, ..."
    ''' <summary>
    ''' These four handlers have no Try/Catch, unlike the conversion handlers above, so errors from
    ''' Conversie are neither logged nor shown here.
    ''' </summary>
    Private Sub NominaliseringButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles NominaliseringButton.Click
        conv = New Conversie
        conv.NominaliseringOmzetten()
    End Sub

    Private Sub NevenschikkingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles NevenschikkingButton.Click
        conv = New Conversie
        conv.NevenschikkingOmdraaien()
    End Sub

    Private Sub WatBetreftButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WatBetreftButton.Click
        conv = New Conversie
        conv.WatBetreftHerschikken()
    End Sub

    Private Sub WerkwoordgroepButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WerkwoordgroepButton.Click
        conv = New Conversie
        conv.WerkwoordgroepOrdenen()
    End Sub
#End Region

#Region "Eindredactie"

    ''' <summary>
    ''' Runs the final edit, then offers extra feedback. The question is asked even when Uitvoeren
    ''' failed, and the closing info box appears whether the user answers yes or no.
    ''' </summary>
    Private Sub EindredactieButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            Eindredactie.Uitvoeren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' The cursor is reset after the Try block, so it goes back to normal even when an error
        ' box was shown.
        System.Windows.Forms.Cursor.Current = Cursors.Default

        If MessageBox.Show("Wil je feedback over clichés en ander minder goed taalgebruik?", My.Resources.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Try
                Eindredactie.RedactiefeedbackGeven()
            Catch ex As Exception
                Foutlogger.Loggen(ex)
                ' A fixed text is shown here instead of ex.Message, although the full exception is
                ' still logged.
                MessageBox.Show("Met die redactiefeedback is iets foutgelopen.", My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        MessageBox.Show("Eventuele feedback vind je als opmerking in de tekst. Op het tabblad Controleren vind je knoppen om snel van de ene opmerking naar de andere te springen en ze te verwijderen.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    Private Sub TrefwoordenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TrefwoordenButton.Click
        ' A new non-modal window is opened on each click, so several can be open at once.
        Dim tv As New TrefwoordenVenster
        tv.Show()
    End Sub

    Private Sub EindredactieVoltooienButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieVoltooienButton.Click
        Eindredactie.Afsluiten()
    End Sub

    Private Sub RedactieGroup_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RedactieGroup.DialogLauncherClick
        MessageBox.Show("Nog niet geïmplementeerd", My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Sub

#Region "Verbetering doorvoeren"
    Private Sub VervangButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangButton.Click
        Dim vervangstringvenster As New InstellingenVervangingVenster
        Dim nieuwewaarde, oudewaarde As String
        Dim v As New Vervanging
        ' The text boxes are read only when the dialog closes with OK; any other result just
        ' closes it.
        If (vervangstringvenster.ShowDialog = DialogResult.OK) Then
            oudewaarde = vervangstringvenster.ZoekwoordTextBox.Text
            nieuwewaarde = vervangstringvenster.VervangwoordTextBox.Text
            ' The dialog's Start button has already replaced (with its case and confirm options).
            If vervangstringvenster.BevestigingCheckBox.Checked = True Then
            End If
        End If
        If vervangstringvenster IsNot Nothing Then
            vervangstringvenster.Close()
        End If
    End Sub
    Private Sub VervangMetOptiesButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangMetOptiesButton.Click
        Dim vervangstringvenster As New VervangMetOptiesVenster
        ' The work is done by the window's own VervangingenUitvoeren, and the window is closed
        ' once that returns.
        vervangstringvenster.VervangingenUitvoeren()
        If vervangstringvenster IsNot Nothing Then
            vervangstringvenster.Close()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the selected fragment through the pillory window. An empty selection, or one that
    ''' is a single space (Chr(32)), is rejected with an error box; for example, double-clicking a
    ''' lone space gives " " and is refused.
    ''' </summary>
    Private Sub SchandpaalButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SchandpaalButton.Click
        Dim selectie As Word.Selection = Globals.ThisAddIn.Application.Selection
        If selectie.Text = String.Empty OrElse selectie.Text = Chr(32) Then
            MessageBox.Show(My.Resources.Resources.FragmentSelectieFoutString, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' Exit Sub skips the SetFocus at the end, so after the error box focus is not handed
            ' back to the document.
            Exit Sub
        Else
            If spv Is Nothing Then
                spv = New SchandpaalVenster
            End If
            ' With the reused window, this overwrites whatever the previous click left in the
            ' field.
            spv.FoutTextBox.Text = selectie.Text
            ' Puts focus on the correction box, so the user can type the correction at once when
            ' the dialog opens.
            spv.VerbeteringTextBox.Select()
            If spv.ShowDialog = DialogResult.OK Then
                ' On OK the replacement text comes from the clipboard, not from the window's text
                ' boxes.
                selectie.Text = Clipboard.GetText
                ' Moves one character unit to the right, so the insertion point ends up after the
                ' newly inserted text instead of keeping it selected.
                selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
            End If

        End If
        ' Gives keyboard focus back to the Word document window after the modal dialog.
        Globals.ThisAddIn.Application.ActiveWindow.SetFocus()
    End Sub

    Private Sub PlatteOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingNaarPlatteTekstConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub PlatKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatKaderButton.Click
        Try
            conv = New Conversie
            conv.KaderVerwijderen()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub PlatteTabelTabsButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelTabsButton.Click
        ' Same conversion as PlatKaderButton but through the overload that takes a separator: tabs
        ' here, paragraph marks in the next handler. Neither has a Try/Catch.
        conv = New Conversie
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByTabs)
    End Sub

    Private Sub PlatteTabelAlineaButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelAlineaButton.Click
        conv = New Conversie
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
    End Sub
#End Region


#End Region

#Region "Taalcorrectieknoppen"
    Private Sub TaalcorrectieButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaalcorrectieButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The spacing step runs only after the language correction and only when the checkbox is
        ' ticked; its info box is shown only in that case.
        Taalcorrectie.Uitvoeren()
        If ChirospatiëringCheckBox.Checked = True Then
            Eindredactie.DortatraSpatiëringUitvoeren()
            MessageBox.Show("De Chirospatiëring voor publicaties is toegepast.", "Ter info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub VoorlopigVoltooienButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VoorlopigVoltooienButton.Click
        ' Both completion buttons hand straight over to Taalcorrectie; this handler only adds the
        ' click wiring.
        Taalcorrectie.VoorlopigAfsluiten()
    End Sub

    Private Sub TaalcorrectieVoltooienButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaalcorrectieVoltooienButton.Click
        Taalcorrectie.Afsluiten()
    End Sub
#End Region

#End Region

#Region "Subs"

    ''' <summary>
    ''' Shared by CustomCodeButton, CodeVetButton and CodeCursiefButton. On failure it logs the
    ''' exception and shows only the message, with no title or icon, unlike the other handlers.
    ''' </summary>
    Private Sub CodeInvoegen(ByVal tekst As String)
        Try
            conv = New Conversie
            conv.AanwijzingInvoegen(tekst)
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the dictionary file from the settings folder (Verbeteringsinstellingenpad) to Word's custom
    ''' dictionaries. A failure is logged and shown.
    ''' </summary>
    Private Sub WoordenboekImporteren(ByVal BestandsnaamParam As String)
        Try
            ' The folder comes from My.Settings, not from folderpad, so the dictionary location
            ' does not follow the settings copy made below. With the load call this is that
            ' settings folder combined with "Chiroredactie.dic".
            Globals.ThisAddIn.Application.CustomDictionaries.Add(IO.Path.Combine(My.Settings.Verbeteringsinstellingenpad, BestandsnaamParam))
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(My.Resources.Resources.WoordenboekImporterenMisluktString, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing outside a ClickOnce deployment. Otherwise it finds the deployed settings file
    ''' and copies it into the roaming profile when the local copy is older.
    ''' </summary>
    Private Sub InstellingenbestandControleren()
        If ApplicationDeployment.IsNetworkDeployed Then
            Dim verbeteringsinstellingenpad As String = Nothing

            Try
                ' CurrentDeployment can throw. The path then stays Nothing, so the check below
                ' falls through to the "deploy path not found" warning.
                verbeteringsinstellingenpad = IO.Path.Combine(ApplicationDeployment.CurrentDeployment.DataDirectory, "AppData\VerbeteringsInstellingen.xml")
            Catch ex As Exception
                Foutlogger.Loggen(ex)
                MessageBox.Show("Wel ClickOnce, maar toch @#$%§!")
            End Try

            ' Both conditions matter: a null path from the failed lookup and a path to a file that
            ' isn't there each lead to the warning instead of a copy.
            If Not String.IsNullOrEmpty(verbeteringsinstellingenpad) AndAlso IO.File.Exists(verbeteringsinstellingenpad) Then
                folder = Environment.SpecialFolder.ApplicationData
                ' The trailing backslash lets the file name be appended by plain concatenation on
                ' the next line.
                folderpad = System.Environment.GetFolderPath(folder) & "\Chiroredactie\"
                instellingenbestandspad = folderpad & "VerbeteringsInstellingen.xml"
                ' File.GetLastWriteTime returns a fixed, very early time for a missing file, so on
                ' first use, when no local copy exists, the deployed file always counts as newer
                ' and gets copied.
                If IO.File.GetLastWriteTime(instellingenbestandspad) < IO.File.GetLastWriteTime(verbeteringsinstellingenpad) Then
                    InstellingenbestandKopiëren(verbeteringsinstellingenpad)
                End If
            Else
                MessageBox.Show("Deploypad niet gevonden, sorry. Het ding zal maar half werken.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates the target folder if needed, then replaces the local settings file with bronpad and
    ''' keeps the previous local file as a .bak. Any failure is logged and shown as a warning;
    ''' nothing is rethrown.
    ''' </summary>
    Private Sub InstellingenbestandKopiëren(ByVal bronpad As String)
        If Not IO.Directory.Exists(folderpad) Then
            Try
                IO.Directory.CreateDirectory(folderpad)
            Catch ex As Exception
                Foutlogger.Loggen(ex)
                MessageBox.Show("Applicationdirectory kon niet aangemaakt worden. Het ding zal maar half werken.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                ' Without the folder no copy can succeed, so it stops here after the warning.
                Exit Sub
            End Try
        End If
        ' The source is checked again here, so a file removed after the caller's check leaves the
        ' old settings in use.
        If Not IO.File.Exists(bronpad) Then
            MessageBox.Show("Het nieuwe instellingenbestand is niet gevonden, dus wordt het oude verder gebruikt.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If IO.File.Exists(instellingenbestandspad) Then
                ' Only the extension changes, for example
                ' ...\Chiroredactie\VerbeteringsInstellingen.xml becomes
                ' ...\Chiroredactie\VerbeteringsInstellingen.bak, because no other part of the
                ' path contains ".xml".
                Dim backupbestand As String = Replace(instellingenbestandspad, ".xml", ".bak")
                Try
                    If IO.File.Exists(backupbestand) Then
                        ' File.Copy without the overwrite flag throws when the target exists, so
                        ' the old backup is deleted first; for the same reason the settings file
                        ' is deleted before the new copy.
                        IO.File.Delete(backupbestand)
                    End If
                    ' The backup is made before the delete, so if the final copy fails the
                    ' previous settings still exist in the .bak file.
                    IO.File.Copy(instellingenbestandspad, backupbestand)
                    IO.File.Delete(instellingenbestandspad)
                    IO.File.Copy(bronpad, instellingenbestandspad)
                Catch ex As Exception
                    Foutlogger.Loggen(ex)
                    ' The same warning covers a failure in any of the four steps, including the
                    ' final copy.
                    MessageBox.Show("Het verouderde instellingenbestand kon niet verwijderd worden.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End Try
            Else
                Try
                    IO.File.Copy(bronpad, instellingenbestandspad)
                Catch ex As Exception
                    Foutlogger.Loggen(ex)
                    MessageBox.Show("Het nieuwe instellingenbestand kon niet gekopieerd worden. Het ding zal maar half werken.", My.Resources.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End Try
            End If
        End If
    End Sub

    Private Sub MacrobestandImporteren(ByVal BestandsnaamParam As String)
        ' CurrentDeployment is read outside the Try, so an error from it is not caught by this
        ' method.
        Dim pad As String = IO.Path.Combine(ApplicationDeployment.CurrentDeployment.DataDirectory, "AppData")
        Try
            ' Adds the named file as a component of the Normal template's VBA project.
            ' Programmatic access to that project can be refused by Word, and that failure is
            ' caught below.
            Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents.Import(IO.Path.Combine(pad, BestandsnaamParam))
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show("Macrobestand importeren is mislukt. @#$%§!")
        End Try
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button1.Click
        ' Assigning Selection.Text replaces the selected text, or inserts at the cursor when
        ' nothing is selected.
        Globals.ThisAddIn.Application.Selection.Text = "Duid een tikker aan. De tikker neemt plaats bovenaan de trap. De andere spelers beginnen onderaan de trap. De spelers proberen naar boven te geraken zonder dat ze een trede delen met de tikker."
    End Sub

    Private Sub LinksVerwijderenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles LinksVerwijderenButton.Click
        Eindredactie.HyperlinksVerwijderen()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button2.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The wait cursor is reset right after Show, so it covers only the window's construction
        ' and first display.
        Dim wtv = New WoordentellingVenster()
        wtv.Show()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub HuisstijlButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles HuisstijlButton.Click
        ' A new non-modal window is opened on each click.
        Dim hv As New HuisstijlVenster
        hv.Show()
    End Sub

    Private Sub AutoVervangenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles AutoVervangenButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' Same wait-cursor and error pattern as the final edit: the cursor is reset after the
            ' Try block, so it also returns after an error.
            Eindredactie.AutomatischVervangen()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub WoordcomboButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WoordcomboButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' Errors are logged and their message is shown; the cursor is reset afterwards in
            ' either case.
            Eindredactie.VervangingsfeedbackToevoegen()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
