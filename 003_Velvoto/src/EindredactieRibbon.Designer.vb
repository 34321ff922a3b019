Partial Class EindredactieRibbon
    Inherits Microsoft.Office.Tools.Ribbon.OfficeRibbon

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'label toevoegen
        Tab2.Label = "Chiroredactie"

    End Sub

    'OfficeRibbon overrides Dispose to clean up the component list.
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EindredactieRibbon))
        Me.Tab1 = New Microsoft.Office.Tools.Ribbon.RibbonTab
        Me.Tab2 = New Microsoft.Office.Tools.Ribbon.RibbonTab
        Me.OpzoekingenGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.VrtTaalButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TaaltelefoonButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TaaladviesButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.GroeneBoekjeButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.VanDaleButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.WoordenboekButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.EncycloButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.SynoniemenButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.SpreekwoordenButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.GoogleButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.WikiPediaButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.ConverterenGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.ConverteerOpsommingButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.ConverteerNummeringButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.CodeKaderButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.CustomCodeButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.CodeVetButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.CodeCursiefButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.PlatteTekstGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.PlatteOpsommingButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.PlatKaderButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TelefoonnummerButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.PlatteTabelTabsButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.PlatteTabelAlineaButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.NominaliseringButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.NevenschikkingButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.WatBetreftButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.WerkwoordgroepButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.VerbeterGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.VervangButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.VervangMetOptiesButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.SchandpaalButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.RedactieGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.EindredactieButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TrefwoordenButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.EindredactieVoltooienButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TaalcorrectieGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.ChirospatiëringCheckBox = New Microsoft.Office.Tools.Ribbon.RibbonCheckBox
        Me.GenderCheckBox = New Microsoft.Office.Tools.Ribbon.RibbonCheckBox
        Me.TaalcorrectieButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.VoorlopigVoltooienButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.TaalcorrectieVoltooienButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.MyPrintDialog = New System.Windows.Forms.PrintDialog
        Me.Tab3 = New Microsoft.Office.Tools.Ribbon.RibbonTab
        Me.TestGroup = New Microsoft.Office.Tools.Ribbon.RibbonGroup
        Me.Button1 = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.LinksVerwijderenButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.Button2 = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.HuisstijlButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.AutoVervangenButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.WoordcomboButton = New Microsoft.Office.Tools.Ribbon.RibbonButton
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.OpzoekingenGroup.SuspendLayout()
        Me.ConverterenGroup.SuspendLayout()
        Me.PlatteTekstGroup.SuspendLayout()
        Me.VerbeterGroup.SuspendLayout()
        Me.RedactieGroup.SuspendLayout()
        Me.TaalcorrectieGroup.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.TestGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Label = "TabAddIns"
        Me.Tab1.Name = "Tab1"
        '
        'Tab2
        '
        Me.Tab2.Groups.Add(Me.OpzoekingenGroup)
        Me.Tab2.Groups.Add(Me.ConverterenGroup)
        Me.Tab2.Groups.Add(Me.PlatteTekstGroup)
        Me.Tab2.Groups.Add(Me.VerbeterGroup)
        Me.Tab2.Groups.Add(Me.RedactieGroup)
        Me.Tab2.Groups.Add(Me.TaalcorrectieGroup)
        Me.Tab2.Label = "Chiroredactie"
        Me.Tab2.Name = "Tab2"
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
        Me.OpzoekingenGroup.Label = "Opzoekingen"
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
        Me.CodeKaderButton.ShowImage = True
        Me.CodeKaderButton.Visible = False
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
        Me.PlatKaderButton.Image = CType(resources.GetObject("PlatKaderButton.Image"), System.Drawing.Image)
        Me.PlatKaderButton.Label = "Kader"
        Me.PlatKaderButton.Name = "PlatKaderButton"
        Me.PlatKaderButton.ShowImage = True
        Me.PlatKaderButton.Visible = False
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
        Me.PlatteTabelTabsButton.Visible = False
        '
        'PlatteTabelAlineaButton
        '
        Me.PlatteTabelAlineaButton.Label = "Tabel (alinea)"
        Me.PlatteTabelAlineaButton.Name = "PlatteTabelAlineaButton"
        Me.PlatteTabelAlineaButton.Visible = False
        '
        'NominaliseringButton
        '
        Me.NominaliseringButton.Label = "Nominalisering"
        Me.NominaliseringButton.Name = "NominaliseringButton"
        Me.NominaliseringButton.ScreenTip = "Maakt nominalisering actiever"
        Me.NominaliseringButton.SuperTip = "Verandert bijvoorbeeld 'het omdaaien van woorden' in 'woorden omdraaien'."
        '
        'NevenschikkingButton
        '
        Me.NevenschikkingButton.Label = "Nevenschikking"
        Me.NevenschikkingButton.Name = "NevenschikkingButton"
        Me.NevenschikkingButton.ScreenTip = "En-nevenschikking omdraaien"
        Me.NevenschikkingButton.SuperTip = "Verandert bijvoorbeeld 'scouts en Dortatra' in 'Dortatra en scouts'."
        '
        'WatBetreftButton
        '
        Me.WatBetreftButton.Label = "Wat ... betreft"
        Me.WatBetreftButton.Name = "WatBetreftButton"
        Me.WatBetreftButton.ScreenTip = "Zet de 'betreft' achteraan in de selectie"
        Me.WatBetreftButton.SuperTip = "Verandert bijvoorbeeld het foute 'wat betreft de Dortatra' in het correcte 'wat de " & _
            "Dortatra betreft'. Selecteer de 'wat betreft' en alles wat ertussen moet komen."
        '
        'WerkwoordgroepButton
        '
        Me.WerkwoordgroepButton.Label = "Werkwoordgroep"
        Me.WerkwoordgroepButton.Name = "WerkwoordgroepButton"
        Me.WerkwoordgroepButton.ScreenTip = "Herschikt een werkwoordgroep"
        Me.WerkwoordgroepButton.SuperTip = "Zet hulpwerkwoorden vooraan, infinitieven achteraan, en voltooide deelwoorden dar" & _
            "tussen. Werkt niet met elke werkwoordgroep, dus hou 'ongedaan maken' binnen han" & _
            "dbereik."
        '
        'VerbeterGroup
        '
        Me.VerbeterGroup.Items.Add(Me.VervangButton)
        Me.VerbeterGroup.Items.Add(Me.VervangMetOptiesButton)
        Me.VerbeterGroup.Items.Add(Me.SchandpaalButton)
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
        'SchandpaalButton
        '
        Me.SchandpaalButton.Label = "Schandpaal"
        Me.SchandpaalButton.Name = "SchandpaalButton"
        Me.SchandpaalButton.Visible = False
        '
        'RedactieGroup
        '
        Me.RedactieGroup.Items.Add(Me.EindredactieButton)
        Me.RedactieGroup.Items.Add(Me.TrefwoordenButton)
        Me.RedactieGroup.Items.Add(Me.EindredactieVoltooienButton)
        Me.RedactieGroup.Label = "Redactiewerk"
        Me.RedactieGroup.Name = "RedactieGroup"
        '
        'EindredactieButton
        '
        Me.EindredactieButton.Label = "Eindredactie"
        Me.EindredactieButton.Name = "EindredactieButton"
        '
        'TrefwoordenButton
        '
        Me.TrefwoordenButton.Label = "Trefwoorden"
        Me.TrefwoordenButton.Name = "TrefwoordenButton"
        Me.TrefwoordenButton.Visible = False
        '
        'EindredactieVoltooienButton
        '
        Me.EindredactieVoltooienButton.Label = "Voltooien"
        Me.EindredactieVoltooienButton.Name = "EindredactieVoltooienButton"
        '
        'TaalcorrectieGroup
        '
        Me.TaalcorrectieGroup.Items.Add(Me.ChirospatiëringCheckBox)
        Me.TaalcorrectieGroup.Items.Add(Me.GenderCheckBox)
        Me.TaalcorrectieGroup.Items.Add(Me.TaalcorrectieButton)
        Me.TaalcorrectieGroup.Items.Add(Me.VoorlopigVoltooienButton)
        Me.TaalcorrectieGroup.Items.Add(Me.TaalcorrectieVoltooienButton)
        Me.TaalcorrectieGroup.Label = "Taalcorrectie"
        Me.TaalcorrectieGroup.Name = "TaalcorrectieGroup"
        Me.TaalcorrectieGroup.Visible = False
        '
        'ChirospatiëringCheckBox
        '
        Me.ChirospatiëringCheckBox.Checked = True
        Me.ChirospatiëringCheckBox.Label = "Chirospatiëring"
        Me.ChirospatiëringCheckBox.Name = "ChirospatiëringCheckBox"
        '
        'GenderCheckBox
        '
        Me.GenderCheckBox.Checked = True
        Me.GenderCheckBox.Label = "Gender"
        Me.GenderCheckBox.Name = "GenderCheckBox"
        Me.GenderCheckBox.Visible = False
        '
        'TaalcorrectieButton
        '
        Me.TaalcorrectieButton.Label = "Taalcorrectie"
        Me.TaalcorrectieButton.Name = "TaalcorrectieButton"
        '
        'VoorlopigVoltooienButton
        '
        Me.VoorlopigVoltooienButton.Label = "Voorlopig"
        Me.VoorlopigVoltooienButton.Name = "VoorlopigVoltooienButton"
        '
        'TaalcorrectieVoltooienButton
        '
        Me.TaalcorrectieVoltooienButton.Label = "Voltooien"
        Me.TaalcorrectieVoltooienButton.Name = "TaalcorrectieVoltooienButton"
        '
        'MyPrintDialog
        '
        Me.MyPrintDialog.UseEXDialog = True
        '
        'Tab3
        '
        Me.Tab3.Groups.Add(Me.TestGroup)
        Me.Tab3.Label = "Test"
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Visible = False
        '
        'TestGroup
        '
        Me.TestGroup.Items.Add(Me.Button1)
        Me.TestGroup.Items.Add(Me.LinksVerwijderenButton)
        Me.TestGroup.Items.Add(Me.Button2)
        Me.TestGroup.Items.Add(Me.HuisstijlButton)
        Me.TestGroup.Items.Add(Me.AutoVervangenButton)
        Me.TestGroup.Items.Add(Me.WoordcomboButton)
        Me.TestGroup.Label = "Tests"
        Me.TestGroup.Name = "TestGroup"
        '
        'Button1
        '
        Me.Button1.Label = "Tekst"
        Me.Button1.Name = "Button1"
        '
        'LinksVerwijderenButton
        '
        Me.LinksVerwijderenButton.Label = "Links verwijderen"
        Me.LinksVerwijderenButton.Name = "LinksVerwijderenButton"
        '
        'Button2
        '
        Me.Button2.Label = "Tellen"
        Me.Button2.Name = "Button2"
        '
        'HuisstijlButton
        '
        Me.HuisstijlButton.Label = "Huisstijl instellen"
        Me.HuisstijlButton.Name = "HuisstijlButton"
        Me.HuisstijlButton.OfficeImageId = "FontPaneShowHide"
        Me.HuisstijlButton.ShowImage = True
        '
        'AutoVervangenButton
        '
        Me.AutoVervangenButton.Label = "AutoVervangen"
        Me.AutoVervangenButton.Name = "AutoVervangenButton"
        '
        'WoordcomboButton
        '
        Me.WoordcomboButton.Label = "Woordcombo's"
        Me.WoordcomboButton.Name = "WoordcomboButton"
        '
        'EindredactieRibbon
        '
        Me.Name = "EindredactieRibbon"
        Me.RibbonType = "Microsoft.Word.Document"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.Tab2)
        Me.Tabs.Add(Me.Tab3)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.OpzoekingenGroup.ResumeLayout(False)
        Me.OpzoekingenGroup.PerformLayout()
        Me.ConverterenGroup.ResumeLayout(False)
        Me.ConverterenGroup.PerformLayout()
        Me.PlatteTekstGroup.ResumeLayout(False)
        Me.PlatteTekstGroup.PerformLayout()
        Me.VerbeterGroup.ResumeLayout(False)
        Me.VerbeterGroup.PerformLayout()
        Me.RedactieGroup.ResumeLayout(False)
        Me.RedactieGroup.PerformLayout()
        Me.TaalcorrectieGroup.ResumeLayout(False)
        Me.TaalcorrectieGroup.PerformLayout()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3.PerformLayout()
        Me.TestGroup.ResumeLayout(False)
        Me.TestGroup.PerformLayout()
        Me.ResumeLayout(False)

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
    Friend WithEvents TrefwoordenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EindredactieButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaalcorrectieGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ChirospatiëringCheckBox As Microsoft.Office.Tools.Ribbon.RibbonCheckBox
    Friend WithEvents GenderCheckBox As Microsoft.Office.Tools.Ribbon.RibbonCheckBox
    Friend WithEvents VerbeterGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents VervangButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VervangMetOptiesButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EindredactieVoltooienButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SchandpaalButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatteTekstGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents PlatteOpsommingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatKaderButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents MyPrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PlatteTabelTabsButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlatteTabelAlineaButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaaladviesButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaalcorrectieButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WoordenboekButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaalcorrectieVoltooienButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VoorlopigVoltooienButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SpreekwoordenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TaaltelefoonButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SynoniemenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NominaliseringButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EncycloButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NevenschikkingButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WatBetreftButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WerkwoordgroepButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab3 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents TestGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents LinksVerwijderenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button2 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HuisstijlButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents AutoVervangenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WoordcomboButton As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
