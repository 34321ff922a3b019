<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EindredactieRibbon
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Vereist voor ondersteuning van Windows.Forms-klassecomponentontwerper
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'Deze aanroep is vereist door de ontwerper.
        InitializeComponent()

    End Sub

    'Component overschrijft de methode Dispose om de lijst met onderdelen op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Vereist voor de Windows.Forms-klassecomponentontwerper
    Private components As System.ComponentModel.IContainer

    'OPMERKING: De volgende procedure is vereist voor de Windows.Forms-klassecomponentontwerper
    'Kan worden gewijzigd met behulp van de Windows.Forms-klassecomponentontwerper.
    'Gebruik de code-editor niet om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EindredactieRibbon))
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.Tab2 = Me.Factory.CreateRibbonTab
        Me.ConverterenGroup = Me.Factory.CreateRibbonGroup
        Me.ConverteerOpsommingButton = Me.Factory.CreateRibbonButton
        Me.ConverteerNummeringButton = Me.Factory.CreateRibbonButton
        Me.CodeKaderButton = Me.Factory.CreateRibbonButton
        Me.CustomCodeButton = Me.Factory.CreateRibbonButton
        Me.CodeVetButton = Me.Factory.CreateRibbonButton
        Me.CodeCursiefButton = Me.Factory.CreateRibbonButton
        Me.PlatteTekstGroup = Me.Factory.CreateRibbonGroup
        Me.PlatteOpsommingButton = Me.Factory.CreateRibbonButton
        Me.PlatKaderButton = Me.Factory.CreateRibbonButton
        Me.TelefoonnummerButton = Me.Factory.CreateRibbonButton
        Me.PlatteTabelTabsButton = Me.Factory.CreateRibbonButton
        Me.PlatteTabelAlineaButton = Me.Factory.CreateRibbonButton
        Me.NominaliseringButton = Me.Factory.CreateRibbonButton
        Me.NevenschikkingButton = Me.Factory.CreateRibbonButton
        Me.WatBetreftButton = Me.Factory.CreateRibbonButton
        Me.WerkwoordgroepButton = Me.Factory.CreateRibbonButton
        Me.VerbeterGroup = Me.Factory.CreateRibbonGroup
        Me.VervangButton = Me.Factory.CreateRibbonButton
        Me.VervangMetOptiesButton = Me.Factory.CreateRibbonButton
        Me.Group2 = Me.Factory.CreateRibbonGroup
        Me.HuisstijlButton = Me.Factory.CreateRibbonButton
        Me.RedactieGroup = Me.Factory.CreateRibbonGroup
        Me.EindredactieButton = Me.Factory.CreateRibbonButton
        Me.EindredactieVoltooienButton = Me.Factory.CreateRibbonButton
        Me.MyPrintDialog = New System.Windows.Forms.PrintDialog
        Me.Tab4 = Me.Factory.CreateRibbonTab
        Me.OpzoekingenGroup = Me.Factory.CreateRibbonGroup
        Me.VrtTaalButton = Me.Factory.CreateRibbonButton
        Me.TaaltelefoonButton = Me.Factory.CreateRibbonButton
        Me.TaaladviesButton = Me.Factory.CreateRibbonButton
        Me.GroeneBoekjeButton = Me.Factory.CreateRibbonButton
        Me.VanDaleButton = Me.Factory.CreateRibbonButton
        Me.WoordenboekButton = Me.Factory.CreateRibbonButton
        Me.EncycloButton = Me.Factory.CreateRibbonButton
        Me.SynoniemenButton = Me.Factory.CreateRibbonButton
        Me.SpreekwoordenButton = Me.Factory.CreateRibbonButton
        Me.GoogleButton = Me.Factory.CreateRibbonButton
        Me.WikiPediaButton = Me.Factory.CreateRibbonButton
        Me.ControlesGroup = Me.Factory.CreateRibbonGroup
        Me.NrControleButton = Me.Factory.CreateRibbonButton
        Me.UrlControleButton = Me.Factory.CreateRibbonButton
        Me.TeTenTerButton = Me.Factory.CreateRibbonButton
        Me.Group3 = Me.Factory.CreateRibbonGroup
        Me.TekstfeedbackButton = Me.Factory.CreateRibbonButton
        Me.TellenButton = Me.Factory.CreateRibbonButton
        Me.FeedbackVragenButton = Me.Factory.CreateRibbonButton
        Me.InfoGroup = Me.Factory.CreateRibbonGroup
        Me.HandleidingButton = Me.Factory.CreateRibbonButton
        Me.AansprekingControleButton = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.ConverterenGroup.SuspendLayout()
        Me.PlatteTekstGroup.SuspendLayout()
        Me.VerbeterGroup.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.RedactieGroup.SuspendLayout()
        Me.Tab4.SuspendLayout()
        Me.OpzoekingenGroup.SuspendLayout()
        Me.ControlesGroup.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.InfoGroup.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Label = "TabAddIns"
        Me.Tab1.Name = "Tab1"
        '
        'Tab2
        '
        Me.Tab2.Groups.Add(Me.ConverterenGroup)
        Me.Tab2.Groups.Add(Me.PlatteTekstGroup)
        Me.Tab2.Groups.Add(Me.VerbeterGroup)
        Me.Tab2.Groups.Add(Me.Group2)
        Me.Tab2.Groups.Add(Me.RedactieGroup)
        Me.Tab2.Label = "Garnolio"
        Me.Tab2.Name = "Tab2"
        '
        'ConverterenGroup
        '
        Me.ConverterenGroup.Items.Add(Me.ConverteerOpsommingButton)
        Me.ConverterenGroup.Items.Add(Me.ConverteerNummeringButton)
        Me.ConverterenGroup.Items.Add(Me.CodeKaderButton)
        Me.ConverterenGroup.Items.Add(Me.CustomCodeButton)
        Me.ConverterenGroup.Items.Add(Me.CodeVetButton)
        Me.ConverterenGroup.Items.Add(Me.CodeCursiefButton)
        Me.ConverterenGroup.Label = "Converteer selectie, met lay-outcode"
        Me.ConverterenGroup.Name = "ConverterenGroup"
        '
        'ConverteerOpsommingButton
        '
        Me.ConverteerOpsommingButton.Label = "Opsomming"
        Me.ConverteerOpsommingButton.Name = "ConverteerOpsommingButton"
        Me.ConverteerOpsommingButton.OfficeImageId = "BulletsGalleryWord"
        Me.ConverteerOpsommingButton.ScreenTip = "Converteert een geselecteerde opsomming naar platte tekst en zet er aangepaste la" & _
            "y-outcodes rond"
        Me.ConverteerOpsommingButton.ShowImage = True
        '
        'ConverteerNummeringButton
        '
        Me.ConverteerNummeringButton.Label = "Nummering"
        Me.ConverteerNummeringButton.Name = "ConverteerNummeringButton"
        Me.ConverteerNummeringButton.OfficeImageId = "Numbering"
        Me.ConverteerNummeringButton.ScreenTip = "Converteert een geselecteerde genummerde opsomming naar platte tekst en zet er aa" & _
            "ngepaste lay-outcodes rond"
        Me.ConverteerNummeringButton.ShowImage = True
        '
        'CodeKaderButton
        '
        Me.CodeKaderButton.Label = "Kader"
        Me.CodeKaderButton.Name = "CodeKaderButton"
        Me.CodeKaderButton.OfficeImageId = "BorderNone"
        Me.CodeKaderButton.ScreenTip = "Converteert een tekst met een kader rond in platte tekst met lay-outcodes"
        Me.CodeKaderButton.ShowImage = True
        '
        'CustomCodeButton
        '
        Me.CustomCodeButton.Label = "Vrije code"
        Me.CustomCodeButton.Name = "CustomCodeButton"
        Me.CustomCodeButton.OfficeImageId = "FieldCodes"
        Me.CustomCodeButton.ScreenTip = "Laat je toe om zelf tekst op te geven, die dan in een lay-outcodeblok gezet wordt" & _
            ""
        Me.CustomCodeButton.ShowImage = True
        Me.CustomCodeButton.SuperTip = "Opgelet: die tekst mag niet te lang zijn."
        '
        'CodeVetButton
        '
        Me.CodeVetButton.Label = "Vet"
        Me.CodeVetButton.Name = "CodeVetButton"
        Me.CodeVetButton.OfficeImageId = "FieldCodes"
        Me.CodeVetButton.ScreenTip = "Zet aangepaste lay-outcodes rond de geselecteerde tekst"
        Me.CodeVetButton.ShowImage = True
        Me.CodeVetButton.SuperTip = "Opgelet: die tekst mag niet te lang zijn."
        '
        'CodeCursiefButton
        '
        Me.CodeCursiefButton.Label = "Cursief"
        Me.CodeCursiefButton.Name = "CodeCursiefButton"
        Me.CodeCursiefButton.OfficeImageId = "FieldCodes"
        Me.CodeCursiefButton.ScreenTip = "Zet aangepaste lay-outcodes rond de geselecteerde tekst"
        Me.CodeCursiefButton.ShowImage = True
        Me.CodeCursiefButton.SuperTip = "Opgelet: die tekst mag niet te lang zijn."
        '
        'PlatteTekstGroup
        '
        Me.PlatteTekstGroup.Items.Add(Me.PlatteOpsommingButton)
        Me.PlatteTekstGroup.Items.Add(Me.PlatKaderButton)
        Me.PlatteTekstGroup.Items.Add(Me.TelefoonnummerButton)
        Me.PlatteTekstGroup.Items.Add(Me.PlatteTabelTabsButton)
        Me.PlatteTekstGroup.Items.Add(Me.PlatteTabelAlineaButton)
        Me.PlatteTekstGroup.Items.Add(Me.NominaliseringButton)
        Me.PlatteTekstGroup.Items.Add(Me.NevenschikkingButton)
        Me.PlatteTekstGroup.Items.Add(Me.WatBetreftButton)
        Me.PlatteTekstGroup.Items.Add(Me.WerkwoordgroepButton)
        Me.PlatteTekstGroup.Label = "Converteer selectie"
        Me.PlatteTekstGroup.Name = "PlatteTekstGroup"
        '
        'PlatteOpsommingButton
        '
        Me.PlatteOpsommingButton.Image = CType(resources.GetObject("PlatteOpsommingButton.Image"), System.Drawing.Image)
        Me.PlatteOpsommingButton.Label = "Opsomming"
        Me.PlatteOpsommingButton.Name = "PlatteOpsommingButton"
        Me.PlatteOpsommingButton.ScreenTip = "Maakt platte tekst van een opsomming"
        Me.PlatteOpsommingButton.ShowImage = True
        Me.PlatteOpsommingButton.SuperTip = "Een bullet wordt dus een gewoon tekstteken, nummering wordt cijfertjes."
        '
        'PlatKaderButton
        '
        Me.PlatKaderButton.Label = "Kader"
        Me.PlatKaderButton.Name = "PlatKaderButton"
        Me.PlatKaderButton.OfficeImageId = "BorderNone"
        Me.PlatKaderButton.ShowImage = True
        '
        'TelefoonnummerButton
        '
        Me.TelefoonnummerButton.Label = "Telefoonnummer"
        Me.TelefoonnummerButton.Name = "TelefoonnummerButton"
        Me.TelefoonnummerButton.OfficeImageId = "TechnicalSupport"
        Me.TelefoonnummerButton.ScreenTip = "Past een geselecteerd telefoonnummer aan volgens de (Dortatra-)BIN-normen"
        Me.TelefoonnummerButton.ShowImage = True
        '
        'PlatteTabelTabsButton
        '
        Me.PlatteTabelTabsButton.Label = "Tabel (tabs)"
        Me.PlatteTabelTabsButton.Name = "PlatteTabelTabsButton"
        Me.PlatteTabelTabsButton.OfficeImageId = "BorderNone"
        Me.PlatteTabelTabsButton.ShowImage = True
        '
        'PlatteTabelAlineaButton
        '
        Me.PlatteTabelAlineaButton.Label = "Tabel (alinea)"
        Me.PlatteTabelAlineaButton.Name = "PlatteTabelAlineaButton"
        Me.PlatteTabelAlineaButton.OfficeImageId = "BorderNone"
        Me.PlatteTabelAlineaButton.ShowImage = True
        '
        'NominaliseringButton
        '
        Me.NominaliseringButton.Label = "Nominalisering"
        Me.NominaliseringButton.Name = "NominaliseringButton"
        Me.NominaliseringButton.OfficeImageId = "Recurrence"
        Me.NominaliseringButton.ScreenTip = "Maakt nominalisering actiever"
        Me.NominaliseringButton.ShowImage = True
        Me.NominaliseringButton.SuperTip = "Verandert bijvoorbeeld 'het omdaaien van woorden' in 'woorden omdraaien'."
        '
        'NevenschikkingButton
        '
        Me.NevenschikkingButton.Label = "Nevenschikking"
        Me.NevenschikkingButton.Name = "NevenschikkingButton"
        Me.NevenschikkingButton.OfficeImageId = "Recurrence"
        Me.NevenschikkingButton.ScreenTip = "En-nevenschikking omdraaien"
        Me.NevenschikkingButton.ShowImage = True
        Me.NevenschikkingButton.SuperTip = "Verandert bijvoorbeeld 'scouts en Dortatra' in 'Dortatra en scouts'."
        '
        'WatBetreftButton
        '
        Me.WatBetreftButton.Label = "Wat ... betreft"
        Me.WatBetreftButton.Name = "WatBetreftButton"
        Me.WatBetreftButton.OfficeImageId = "Recurrence"
        Me.WatBetreftButton.ScreenTip = "Zet de 'betreft' achteraan in de selectie"
        Me.WatBetreftButton.ShowImage = True
        Me.WatBetreftButton.SuperTip = "Verandert bijvoorbeeld het foute 'wat betreft de Dortatra' in het correcte 'wat de " & _
            "Dortatra betreft'. Selecteer de 'wat betreft' en alles wat ertussen moet komen."
        '
        'WerkwoordgroepButton
        '
        Me.WerkwoordgroepButton.Label = "Werkwoordgroep"
        Me.WerkwoordgroepButton.Name = "WerkwoordgroepButton"
        Me.WerkwoordgroepButton.OfficeImageId = "Recurrence"
        Me.WerkwoordgroepButton.ScreenTip = "Herschikt een werkwoordgroep"
        Me.WerkwoordgroepButton.ShowImage = True
        Me.WerkwoordgroepButton.SuperTip = "Zet het voltooid deelwoord vooraan, infinitieven achteraan, en hulpwerkwoorden d" & _
            "aartussen: ""gespeeld zal moeten worden"". Werkt niet met elke werkwoordgroep, dus" & _
            " hou 'ongedaan maken' binnen handbereik."
        '
        'VerbeterGroup
        '
        Me.VerbeterGroup.Items.Add(Me.VervangButton)
        Me.VerbeterGroup.Items.Add(Me.VervangMetOptiesButton)
        Me.VerbeterGroup.Label = "Verbeteringen"
        Me.VerbeterGroup.Name = "VerbeterGroup"
        '
        'VervangButton
        '
        Me.VervangButton.Label = "Vervang woord(groep)"
        Me.VervangButton.Name = "VervangButton"
        '
        'VervangMetOptiesButton
        '
        Me.VervangMetOptiesButton.Label = "Vervang met opties"
        Me.VervangMetOptiesButton.Name = "VervangMetOptiesButton"
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.HuisstijlButton)
        Me.Group2.Label = "Lay-out"
        Me.Group2.Name = "Group2"
        '
        'HuisstijlButton
        '
        Me.HuisstijlButton.Label = "Huisstijl"
        Me.HuisstijlButton.Name = "HuisstijlButton"
        Me.HuisstijlButton.OfficeImageId = "FontPaneShowHide"
        Me.HuisstijlButton.ShowImage = True
        '
        'RedactieGroup
        '
        Me.RedactieGroup.Items.Add(Me.EindredactieButton)
        Me.RedactieGroup.Items.Add(Me.EindredactieVoltooienButton)
        Me.RedactieGroup.Label = "Redactiewerk"
        Me.RedactieGroup.Name = "RedactieGroup"
        '
        'EindredactieButton
        '
        Me.EindredactieButton.Label = "Eindredactie"
        Me.EindredactieButton.Name = "EindredactieButton"
        '
        'EindredactieVoltooienButton
        '
        Me.EindredactieVoltooienButton.Label = "Voltooien"
        Me.EindredactieVoltooienButton.Name = "EindredactieVoltooienButton"
        '
        'MyPrintDialog
        '
        Me.MyPrintDialog.UseEXDialog = True
        '
        'Tab4
        '
        Me.Tab4.Groups.Add(Me.OpzoekingenGroup)
        Me.Tab4.Groups.Add(Me.ControlesGroup)
        Me.Tab4.Groups.Add(Me.Group3)
        Me.Tab4.Groups.Add(Me.InfoGroup)
        Me.Tab4.Label = "Schrijfhulp"
        Me.Tab4.Name = "Tab4"
        '
        'OpzoekingenGroup
        '
        Me.OpzoekingenGroup.Items.Add(Me.VrtTaalButton)
        Me.OpzoekingenGroup.Items.Add(Me.TaaltelefoonButton)
        Me.OpzoekingenGroup.Items.Add(Me.TaaladviesButton)
        Me.OpzoekingenGroup.Items.Add(Me.GroeneBoekjeButton)
        Me.OpzoekingenGroup.Items.Add(Me.VanDaleButton)
        Me.OpzoekingenGroup.Items.Add(Me.WoordenboekButton)
        Me.OpzoekingenGroup.Items.Add(Me.EncycloButton)
        Me.OpzoekingenGroup.Items.Add(Me.SynoniemenButton)
        Me.OpzoekingenGroup.Items.Add(Me.SpreekwoordenButton)
        Me.OpzoekingenGroup.Items.Add(Me.GoogleButton)
        Me.OpzoekingenGroup.Items.Add(Me.WikiPediaButton)
        Me.OpzoekingenGroup.Label = "Online opzoekingen"
        Me.OpzoekingenGroup.Name = "OpzoekingenGroup"
        '
        'VrtTaalButton
        '
        Me.VrtTaalButton.Image = CType(resources.GetObject("VrtTaalButton.Image"), System.Drawing.Image)
        Me.VrtTaalButton.Label = "Vrt.be/taal"
        Me.VrtTaalButton.Name = "VrtTaalButton"
        Me.VrtTaalButton.ScreenTip = "Opzoeking in de taaldatabank van de VRT-taaladviseur"
        Me.VrtTaalButton.ShowImage = True
        '
        'TaaltelefoonButton
        '
        Me.TaaltelefoonButton.Image = CType(resources.GetObject("TaaltelefoonButton.Image"), System.Drawing.Image)
        Me.TaaltelefoonButton.Label = "Taaltelefoon"
        Me.TaaltelefoonButton.Name = "TaaltelefoonButton"
        Me.TaaltelefoonButton.ScreenTip = "Opzoeking in het online archief van de Taaltelefoon"
        Me.TaaltelefoonButton.ShowImage = True
        '
        'TaaladviesButton
        '
        Me.TaaladviesButton.Image = CType(resources.GetObject("TaaladviesButton.Image"), System.Drawing.Image)
        Me.TaaladviesButton.Label = "Taaladvies"
        Me.TaaladviesButton.Name = "TaaladviesButton"
        Me.TaaladviesButton.ScreenTip = "Opzoeking in de databanken van de Taalunie"
        Me.TaaladviesButton.ShowImage = True
        '
        'GroeneBoekjeButton
        '
        Me.GroeneBoekjeButton.Image = CType(resources.GetObject("GroeneBoekjeButton.Image"), System.Drawing.Image)
        Me.GroeneBoekjeButton.Label = "Groene Boekje"
        Me.GroeneBoekjeButton.Name = "GroeneBoekjeButton"
        Me.GroeneBoekjeButton.ScreenTip = "Zoek de spelling volgens het Groene Boekje"
        Me.GroeneBoekjeButton.ShowImage = True
        '
        'VanDaleButton
        '
        Me.VanDaleButton.Image = CType(resources.GetObject("VanDaleButton.Image"), System.Drawing.Image)
        Me.VanDaleButton.Label = "Van Dale"
        Me.VanDaleButton.Name = "VanDaleButton"
        Me.VanDaleButton.ScreenTip = "Zoek de betekenis in de gratis online Van Dale"
        Me.VanDaleButton.ShowImage = True
        Me.VanDaleButton.SuperTip = "Opgelet: niet alle woorden die in Van Dale staan, zijn te vinden in de gratis ver" & _
            "sie van het onlinewoordenboek. De uitleg is ook beperkt."
        '
        'WoordenboekButton
        '
        Me.WoordenboekButton.Image = CType(resources.GetObject("WoordenboekButton.Image"), System.Drawing.Image)
        Me.WoordenboekButton.Label = "Woorden.org"
        Me.WoordenboekButton.Name = "WoordenboekButton"
        Me.WoordenboekButton.ScreenTip = "Zoek de betekenis en andere info op woorden.org"
        Me.WoordenboekButton.ShowImage = True
        '
        'EncycloButton
        '
        Me.EncycloButton.Image = CType(resources.GetObject("EncycloButton.Image"), System.Drawing.Image)
        Me.EncycloButton.Label = "Encyclo.nl"
        Me.EncycloButton.Name = "EncycloButton"
        Me.EncycloButton.ScreenTip = "Zoek de betekenis en andere info op encyclo.nl"
        Me.EncycloButton.ShowImage = True
        '
        'SynoniemenButton
        '
        Me.SynoniemenButton.Image = CType(resources.GetObject("SynoniemenButton.Image"), System.Drawing.Image)
        Me.SynoniemenButton.Label = "Synoniemen"
        Me.SynoniemenButton.Name = "SynoniemenButton"
        Me.SynoniemenButton.ScreenTip = "Zoek online naar synoniemen"
        Me.SynoniemenButton.ShowImage = True
        '
        'SpreekwoordenButton
        '
        Me.SpreekwoordenButton.Image = CType(resources.GetObject("SpreekwoordenButton.Image"), System.Drawing.Image)
        Me.SpreekwoordenButton.Label = "Spreekwoorden"
        Me.SpreekwoordenButton.Name = "SpreekwoordenButton"
        Me.SpreekwoordenButton.ScreenTip = "Zoek online naar spreekwoorden met de geselecteerde tekst"
        Me.SpreekwoordenButton.ShowImage = True
        '
        'GoogleButton
        '
        Me.GoogleButton.Image = CType(resources.GetObject("GoogleButton.Image"), System.Drawing.Image)
        Me.GoogleButton.Label = "Google"
        Me.GoogleButton.Name = "GoogleButton"
        Me.GoogleButton.ScreenTip = "Opzoeking via Google"
        Me.GoogleButton.ShowImage = True
        '
        'WikiPediaButton
        '
        Me.WikiPediaButton.Image = CType(resources.GetObject("WikiPediaButton.Image"), System.Drawing.Image)
        Me.WikiPediaButton.Label = "WikiPedia"
        Me.WikiPediaButton.Name = "WikiPediaButton"
        Me.WikiPediaButton.ScreenTip = "Opzoeking op Wikipedia"
        Me.WikiPediaButton.ShowImage = True
        '
        'ControlesGroup
        '
        Me.ControlesGroup.Items.Add(Me.NrControleButton)
        Me.ControlesGroup.Items.Add(Me.UrlControleButton)
        Me.ControlesGroup.Items.Add(Me.TeTenTerButton)
        Me.ControlesGroup.Label = "Controles"
        Me.ControlesGroup.Name = "ControlesGroup"
        '
        'NrControleButton
        '
        Me.NrControleButton.Label = "Nr-controle"
        Me.NrControleButton.Name = "NrControleButton"
        Me.NrControleButton.ScreenTip = "Gaat van de geselecteerde tekst na of het een gekend telefoon-, fax- of bankrekeni" & _
            "ngnummer is bij Chirojeugd Vlaanderen."
        '
        'UrlControleButton
        '
        Me.UrlControleButton.Label = "Url-controle"
        Me.UrlControleButton.Name = "UrlControleButton"
        Me.UrlControleButton.ScreenTip = "Gaat van de geselecteerde tekst na of het een geldige url is door een browserven" & _
            "ster te openen."
        '
        'TeTenTerButton
        '
        Me.TeTenTerButton.Label = "Te / ten / ter"
        Me.TeTenTerButton.Name = "TeTenTerButton"
        '
        'Group3
        '
        Me.Group3.Items.Add(Me.TekstfeedbackButton)
        Me.Group3.Items.Add(Me.AansprekingControleButton)
        Me.Group3.Items.Add(Me.TellenButton)
        Me.Group3.Items.Add(Me.FeedbackVragenButton)
        Me.Group3.Label = "Schrijfhulp"
        Me.Group3.Name = "Group3"
        '
        'TekstfeedbackButton
        '
        Me.TekstfeedbackButton.Label = "Tekstfeedback"
        Me.TekstfeedbackButton.Name = "TekstfeedbackButton"
        '
        'TellenButton
        '
        Me.TellenButton.Label = "Woorden tellen"
        Me.TellenButton.Name = "TellenButton"
        '
        'FeedbackVragenButton
        '
        Me.FeedbackVragenButton.Label = "@tekstridder"
        Me.FeedbackVragenButton.Name = "FeedbackVragenButton"
        Me.FeedbackVragenButton.ScreenTip = "Stuurt het geselecteerde fragment door voor persoonlijke feedback"
        Me.FeedbackVragenButton.Visible = False
        '
        'InfoGroup
        '
        Me.InfoGroup.Items.Add(Me.HandleidingButton)
        Me.InfoGroup.Label = "Info"
        Me.InfoGroup.Name = "InfoGroup"
        '
        'HandleidingButton
        '
        Me.HandleidingButton.Label = "Handleiding bekijken"
        Me.HandleidingButton.Name = "HandleidingButton"
        '
        'AansprekingControleButton
        '
        Me.AansprekingControleButton.Label = "Beleefdheid"
        Me.AansprekingControleButton.Name = "AansprekingControleButton"
        Me.AansprekingControleButton.ScreenTip = "Controleert in 'beleefde' teksten of er nergens meer je/jij/jou/jullie staat."
        '
        'EindredactieRibbon
        '
        Me.Name = "EindredactieRibbon"
        Me.RibbonType = "Microsoft.Word.Document"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.Tab4)
        Me.Tabs.Add(Me.Tab2)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.ConverterenGroup.ResumeLayout(False)
        Me.ConverterenGroup.PerformLayout()
        Me.PlatteTekstGroup.ResumeLayout(False)
        Me.PlatteTekstGroup.PerformLayout()
        Me.VerbeterGroup.ResumeLayout(False)
        Me.VerbeterGroup.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.RedactieGroup.ResumeLayout(False)
        Me.RedactieGroup.PerformLayout()
        Me.Tab4.ResumeLayout(False)
        Me.Tab4.PerformLayout()
        Me.OpzoekingenGroup.ResumeLayout(False)
        Me.OpzoekingenGroup.PerformLayout()
        Me.ControlesGroup.ResumeLayout(False)
        Me.ControlesGroup.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.InfoGroup.ResumeLayout(False)
        Me.InfoGroup.PerformLayout()

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Tab2 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents OpzoekingenGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents VrtTaalButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GroeneBoekjeButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VanDaleButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GoogleButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WikiPediaButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ConverterenGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ConverteerOpsommingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ConverteerNummeringButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TelefoonnummerButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CodeKaderButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CustomCodeButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CodeVetButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CodeCursiefButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents RedactieGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents EindredactieButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VerbeterGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents VervangButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VervangMetOptiesButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EindredactieVoltooienButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatteTekstGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents PlatteOpsommingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatKaderButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents MyPrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PlatteTabelTabsButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatteTabelAlineaButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaaladviesButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WoordenboekButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SpreekwoordenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaaltelefoonButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SynoniemenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NominaliseringButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EncycloButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NevenschikkingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WatBetreftButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WerkwoordgroepButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HuisstijlButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group2 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Tab4 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group3 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents TekstfeedbackButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TellenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents FeedbackVragenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ControlesGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents NrControleButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents UrlControleButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TeTenTerButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents InfoGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents HandleidingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents AansprekingControleButton As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
