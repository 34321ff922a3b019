' Builds the ribbon behind a Word add-in for final text editing. It wires each button to a web
' lookup, a text conversion, a check or a helper window. On load it locates the install folder,
' and once per add-in version it pushes a dictionary and VBA macro modules into the Normal
' template. Conversions run on a fresh Conversie instance per click, kept in the shared conv
' field, and failures are logged through Foutlogger before a message box is shown.
' FocusTerugbrengen is shared, and after lookups and non-modal windows it hands keyboard focus
' back to the Word document.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.IO

Partial Public Class EindredactieRibbon


    'Programmadirectory bepalen op x86 en x64
    Dim programmafolder As String
    ''' <summary>
    ''' Shared so other classes can build file paths from it without a ribbon instance; it stays
    ''' Nothing until EindredactieRibbon_Load has run, and it ends in the AppData subfolder that
    ''' MacrobestandImporteren reads from.
    ''' </summary>
    Friend Shared instellingenfolderpad As String
    ''' <summary>
    ''' Holds the most recent lookup only; each click overwrites it with a new WebOpzoeking.
    ''' </summary>
    Private opzoeking As WebOpzoeking
    ''' <summary>
    ''' Reused by every conversion button; each click replaces it with a new Conversie, so no state
    ''' carries over between clicks.
    ''' </summary>
    Private conv As Conversie

    Private Sub EindredactieRibbon_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load
        ' Tries the 32-bit Program Files folder first, then falls back to the native one when the
        ' install subfolder is not found there. On a 32-bit system both calls give the same
        ' folder.
        programmafolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        If Not Directory.Exists(Path.Combine(programmafolder, "Chirojeugd-Vlaanderen vzw\Garnolio voor MS Word")) Then
            programmafolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        End If

        instellingenfolderpad = Path.Combine(programmafolder, "Chirojeugd-Vlaanderen vzw\Garnolio voor MS Word\AppData")


        'Evt. macro's importeren
        If My.Settings.LaatsteGebruikerVersie <> My.Application.Info.Version.ToString Then
            WoordenboekImporteren("Garnolio.dic")
            BasisMacrobestandenImporteren()
            ' Written only after both imports, so a crash earlier in this block leaves the old
            ' value in place and the import is retried on the next load.
            My.Settings.LaatsteGebruikerVersie = My.Application.Info.Version.ToString
            My.Settings.Save()
        End If

        'Enkele aanpassingen voor het geval de add-in in Office 2013

        If Not Globals.ThisAddIn Is Nothing Then
            ' Word reports "15.0" for that release; only then are the two tab captions replaced by
            ' upper-case text, and any other version keeps the designer labels.
            If Globals.ThisAddIn.Application.Version.ToString() = "15.0" Then
                Tab2.Label = "GARNOLIO"
                Tab4.Label = "OPZOEKINGEN"
            End If
        End If

    End Sub

#Region "Eventprocedures"

    Private Sub VrtTaalButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VrtTaalButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.VrtTaal)
    End Sub


    Private Sub GroeneBoekjeButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles GroeneBoekjeButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.GroeneBoekje)
    End Sub


    Private Sub VanDaleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VanDaleButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.VanDale)
    End Sub


    Private Sub GoogleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles GoogleButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.Google)
    End Sub


    Private Sub WikiPediaButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WikiPediaButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.WikiPedia)
    End Sub


    Private Sub TaaladviesButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaaladviesButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.Taaladvies)
    End Sub


    Private Sub WoordenboekButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WoordenboekButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.WoordenOrg)
    End Sub

    Private Sub SpreekwoordenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SpreekwoordenButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.Spreekwoorden)
    End Sub

    Private Sub TaalTelefoonButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TaaltelefoonButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.Taaltelefoon)
    End Sub

    Private Sub SynoniemenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SynoniemenButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.SynoniemenNet)
    End Sub

    Private Sub EncycloButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EncycloButton.Click
        OpzoekingUitvoeren(My.Resources.WebOpzoekingUrl.Encyclo)
    End Sub

    ''' <summary>
    ''' Modal: the ribbon handler blocks until the lookup settings dialog is closed.
    ''' </summary>
    Private Sub OpzoekingenGroup_DialogLauncherClick(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles OpzoekingenGroup.DialogLauncherClick
        Dim InstellingenDialoog As New InstellingenOpzoekingenDialog
        InstellingenDialoog.ShowDialog()
    End Sub

    Private Sub TekstfeedbackButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TekstfeedbackButton.Click
        ' The wait cursor is restored after the Try block, so it also resets when feedback
        ' generation throws and the error is shown.
        Cursor.Current = Cursors.WaitCursor

        Try
            Eindredactie.RedactiefeedbackGeven()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(My.Resources.RedactiefeedbackFoutgelopenWaarschuwingString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TellenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TellenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Shown non-modally, so every click opens another count window.
        Dim TellenVenster As New WoordentellingVenster

        TellenVenster.Show()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub NrControleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles NrControleButton.Click
        Dim TelefoonnummerEditor As New NrControleEditor

        TelefoonnummerEditor.Show()
        ' Show returns at once for a non-modal form, so focus goes straight back to the document
        ' while the editor stays open.
        FocusTerugbrengen()
    End Sub

    Private Sub UrlControleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles UrlControleButton.Click
        Try
            ' Kept apart from OpzoekingUitvoeren so that a failing lookup produces a message box
            ' with the exception text instead of an unhandled error.
            opzoeking = New WebOpzoeking(My.Resources.WebOpzoekingUrl.UrlControle)
            opzoeking.Uitvoeren()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        FocusTerugbrengen()
    End Sub

    Private Sub TeTenTerButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TeTenTerButton.Click
        Dim Selectie As Word.Selection = Globals.ThisAddIn.Application.Selection
        ' Accepts a selection only when its first two characters, compared in lower case, are "te"
        ' and it contains at least one space, e.g. "Te voet" passes but "tevoet" and "de voet" do
        ' not.
        If Not (Microsoft.VisualBasic.Left(Selectie.Text.ToLower, 2) = "te" AndAlso InStr(Selectie.Text, " ") > 0) Then
            MessageBox.Show(My.Resources.Resources.FragmentSelectieFoutString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Dim Teten As New Lijstcontrole

        ' The list file name is resolved by Lijstcontrole; the selection itself is read there, not
        ' passed in.
        Teten.SelectieControleren("Te-ten-ter.txt")

    End Sub

    Private Sub AansprekingControleButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles AansprekingControleButton.Click
        ' AndAlso stops at the first pronoun that Tekstzoeken reports as found, so with "je"
        ' present the other three are not searched. The info box appears only when all four calls
        ' return False.
        If Not Tekstzoeken("je", True) _
            AndAlso Not Tekstzoeken("jij", True) _
            AndAlso Not Tekstzoeken("jou", True) _
            AndAlso Not Tekstzoeken("jullie", True) Then
            MessageBox.Show(My.Resources.GeenJeGevonden, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub ConverteerOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsTekensConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ConverteerNummeringButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerNummeringButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsNummersConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TelefoonnummerButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TelefoonnummerButton.Click
        Try
            conv = New Conversie
            conv.TelefoonNummerConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CodeKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeKaderButton.Click
        Try
            conv = New Conversie
            conv.KaderConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CustomCodeButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CustomCodeButton.Click
        ' Cancel in InputBox yields an empty string, which is passed on as is.
        Dim aanwijzing As String = InputBox("Welke lay-outaanwijzing wil je rond de geselecteerde tekst zetten?")

        CodeInvoegen(aanwijzing)
    End Sub

    Private Sub CodeVetButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeVetButton.Click
        ' -1 is the COM value for True, so the selection is bolded outright rather than toggled
        ' before the marker is added.
        Globals.ThisAddIn.Application.Selection.Font.Bold = -1
        CodeInvoegen("vet")
    End Sub

    Private Sub CodeCursiefButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeCursiefButton.Click
        ' Same as the bold button: italic is forced on with -1 before the "cursief" marker is
        ' inserted.
        Globals.ThisAddIn.Application.Selection.Font.Italic = -1
        CodeInvoegen("cursief")
    End Sub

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

    Private Sub EindredactieButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieButton.Click
        ' Runs in three steps: the editing pass, then optional feedback, then a closing info
        ' message. An error in the first step is reported but does not stop the feedback question.
        Cursor.Current = Cursors.WaitCursor

        Try
            Eindredactie.Uitvoeren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor.Current = Cursors.Default

        ' The question appears even when Uitvoeren failed above. Feedback runs only on Yes.
        If MessageBox.Show(My.Resources.RedactiefeedbackVraagString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            Try
                Eindredactie.RedactiefeedbackGeven()
            Catch ex As Exception
                Foutlogger.Loggen(ex)

                MessageBox.Show(My.Resources.RedactiefeedbackFoutgelopenWaarschuwingString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Cursor.Current = Cursors.Default
        End If

        ' Shown on every path through this handler, whether or not feedback was given.
        MessageBox.Show(My.Resources.RedactiefeedbackAlsOpmerkingInfoString, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub EindredactieVoltooienButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieVoltooienButton.Click
        ' Called without a Try, so any exception from closing the editing pass is not caught here.
        Eindredactie.Afsluiten()
    End Sub

    Private Sub HandleidingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles HandleidingButton.Click
        OpzoekingUitvoeren(My.Resources.HandleidingUrlString)
    End Sub

    Private Sub RedactieGroup_DialogLauncherClick(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RedactieGroup.DialogLauncherClick
        MessageBox.Show(My.Resources.NogNietGeïmplementeerdString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub VervangButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangButton.Click
        ' The dialog's Start button has already replaced (honouring its case and confirm options).
        Dim InstellingenVervanging As New InstellingenVervangingVenster
        Dim Zoekwoord As String
        Dim Vervangwoord As String

        Dim verv As New Vervanging

        ' The text box values are read only on OK. With Cancel nothing is read and the dialog is
        ' still closed below.
        If InstellingenVervanging.ShowDialog() = DialogResult.OK Then
            Zoekwoord = InstellingenVervanging.ZoekwoordTextBox.Text
            Vervangwoord = InstellingenVervanging.VervangwoordTextBox.Text
            ' The dialog's Start button has already replaced (honouring its case and confirm options).
        End If

        If Not InstellingenVervanging Is Nothing Then
            InstellingenVervanging.Close()
        End If
    End Sub

    Private Sub VervangMetOptiesButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangMetOptiesButton.Click
        Dim VervangVenster As New VervangMetOptiesVenster

        ' The replacements run straight from the form object without showing it, and the form is
        ' closed afterwards.
        VervangVenster.VervangingenUitvoeren()

        If Not VervangVenster Is Nothing Then
            VervangVenster.Close()
        End If
    End Sub


    Private Sub PlatteOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingNaarPlatteTekstConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PlatKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatKaderButton.Click
        Try
            conv = New Conversie
            ' Separating by paragraphs puts each former cell in its own paragraph when the table
            ' is flattened.
            conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub HuisstijlButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles HuisstijlButton.Click
        ' Application.OpenForms is looked up by form name, which keeps at most one style window
        ' open. The warning is shown only before a new window is made, and an open one is brought
        ' to the front.
        If Application.OpenForms.Count = 0 OrElse Application.OpenForms("HuisstijlVenster") Is Nothing Then
            If MessageBox.Show(My.Resources.OpmaakOpsommingenWaarschuwingString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Dim opmaak As New HuisstijlVenster
                opmaak.Show()
            End If
        ElseIf Not Application.OpenForms("HuisstijlVenster") Is Nothing Then
            Application.OpenForms("HuisstijlVenster").Activate()
        End If


    End Sub

#End Region

#Region "Hulpmethodes"

    ''' <summary>
    ''' Shared by the bold, italic and custom marker buttons. Errors are logged and shown as a bare
    ''' message box without a caption.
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

    Private Sub MacrobestandImporteren(ByVal BestandsnaamParam As String)
        ' Drops the last four characters to get the module name, e.g. "Sneltoetsen.txt" becomes
        ' "Sneltoetsen". This assumes a three-letter extension, and a name shorter than four
        ' characters makes Left throw.
        Dim Bestandsnaam_zonder_extensie As String = Microsoft.VisualBasic.Left(BestandsnaamParam, BestandsnaamParam.Length - 4)

        Dim Macropad = Path.Combine(instellingenfolderpad, BestandsnaamParam)
        Dim bestaande As Microsoft.Vbe.Interop.VBComponent
        ' Any module in the Normal template with the same name is removed before importing, so the
        ' import replaces the old code instead of adding a second module beside it.
        For Each bestaande In Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents
            If bestaande.Name = Bestandsnaam_zonder_extensie Then
                Try
                    Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents.Remove(bestaande)
                Catch ex As Exception
                    Foutlogger.Loggen(ex)

                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next
        Try
            ' Reads the file from the AppData folder found in Load. Failure, for example when
            ' access to the VBA project is not allowed, is logged and reported with a resource
            ' message rather than the exception text.
            Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents.Import(Macropad)
        Catch ex As Exception
            Foutlogger.Loggen(ex)

            MessageBox.Show(My.Resources.MacrobestandImporterenMislukt)
        End Try

    End Sub

    ''' <summary>
    ''' The order matters here. Run calls SneltoetsenInstellen in the Sneltoetsen module, so that
    ''' module must be imported first. Run is not inside a Try, so a failure here propagates to
    ''' EindredactieRibbon_Load.
    ''' </summary>
    Private Sub BasisMacrobestandenImporteren()
        MacrobestandImporteren("Redactiebewerkingen.txt")
        MacrobestandImporteren("Sneltoetsen.txt")
        Globals.ThisAddIn.Application.Run("Sneltoetsen.SneltoetsenInstellen")

    End Sub

    ''' <summary>
    ''' Every lookup button and the manual button go through here with a URL from resources. Focus
    ''' returns to Word only if Uitvoeren does not throw, since there is no Try.
    ''' </summary>
    Private Sub OpzoekingUitvoeren(ByVal AdresParam As String)
        opzoeking = New WebOpzoeking(AdresParam)
        opzoeking.Uitvoeren()

        FocusTerugbrengen()
    End Sub

    ''' <summary>
    ''' SetFocus on the active document window, followed by Activate on the application, moves
    ''' keyboard input back to the text after a browser or form has taken it. It throws if Word has
    ''' no active window.
    ''' </summary>
    Public Shared Sub FocusTerugbrengen()
        With Globals.ThisAddIn.Application
            .ActiveWindow.SetFocus()
            .Activate()
        End With
    End Sub

#End Region

    Private Sub PlatteTabelTabsButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelTabsButton.Click
        conv = New Conversie
        ' Uses tabs as the cell separator, so each row stays one paragraph with its cells split by
        ' tab characters.
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByTabs)
    End Sub

    Private Sub PlatteTabelAlineaButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelAlineaButton.Click
        conv = New Conversie
        ' Does the same flattening by paragraphs as PlatKaderButton, but without the Try, so
        ' errors are not logged here.
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
    End Sub

End Class
