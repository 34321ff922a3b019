' Defines the Word ribbon of the add-in and sends each button click to the helper classes that do
' the work. Web lookups go through WebOpzoeking, text rewrites and layout codes through Conversie,
' and the editing pass through the shared Eindredactie members. Replacements and house style run
' through their own windows. The constructor builds the tabs, groups and buttons and then relabels
' two tabs. On Load the add-in finds its installation folder; whenever the stored version differs
' from the running one, it imports a dictionary and two macro modules into the Normal template,
' runs a shortcut macro and records the version in user settings.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class EindredactieRibbon
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    'Required by the Windows.Forms Class Composition Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Bound to Word's built-in add-ins tab through an Office control id instead of being a custom
    ''' tab; no groups are added to it, and it is the first tab added to Tabs.
    ''' </summary>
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
    ''' <summary>
    ''' The constructor replaces its designer label, so the text users see is the one set there.
    ''' </summary>
    Friend WithEvents Tab4 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group3 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents TekstfeedbackButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents TellenButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents FeedbackVragenButton As Microsoft.Office.Tools.Ribbon.RibbonButton

    ''' <summary>
    ''' Holds only the most recent lookup; every lookup click replaces it with a new WebOpzoeking
    ''' built from one resource URL.
    ''' </summary>
    Dim opzoeking As WebOpzoeking
    ''' <summary>
    ''' Like opzoeking, only the last Conversie survives; each conversion click creates a fresh
    ''' instance, so nothing carries over between clicks.
    ''' </summary>
    Dim conv As Conversie
    ''' <summary>
    ''' Program Files root chosen in Load: the x86 root when the install folder exists there,
    ''' otherwise the ordinary one.
    ''' </summary>
    Dim programmafolder As String
    ''' <summary>
    ''' AppData folder under that root; MacrobestandImporteren combines file names with it, so it
    ''' must be set before any import, which Load guarantees by assigning it first.
    ''' </summary>
    Dim instellingenfolderpad As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor so the ribbon is fully built before it is
        ' registered; adding it to the container lets the container dispose it later.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponent creates every control through Me.Factory, which comes from the base
        ' class, so the base must get the ribbon factory from Globals before that call.
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Windows.Forms Class Composition Designer.
        InitializeComponent()

        ' Set after InitializeComponent, so these values override the designer labels; Tab4
        ' changes from its designer text, and Tab2 gets the same text it already had.
        Tab2.Label = "Chiroredactie"
        Tab4.Label = "Opzoekingen"
    End Sub

    'RibbonBase overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base class is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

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
        Me.Group3 = Me.Factory.CreateRibbonGroup
        Me.TekstfeedbackButton = Me.Factory.CreateRibbonButton
        Me.TellenButton = Me.Factory.CreateRibbonButton
        Me.FeedbackVragenButton = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.ConverterenGroup.SuspendLayout()
        Me.PlatteTekstGroup.SuspendLayout()
        Me.VerbeterGroup.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.RedactieGroup.SuspendLayout()
        Me.Tab4.SuspendLayout()
        Me.OpzoekingenGroup.SuspendLayout()
        Me.Group3.SuspendLayout()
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
        Me.Tab2.Label = "Chiroredactie"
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
        Me.CustomCodeButton.ScreenTip = "Laat je toe om zelf tekst op te geven, die dan in een lay-outcodeblok gezet wordt"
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
        Me.WerkwoordgroepButton.SuperTip = "Zet het voltooid deelwoord vooraan, infinitieven achteraan, en hulpwerkwoorden da" & _
            "artussen: ""gespeeld zal moeten worden"". Werkt niet met elke werkwoordgroep, dus " & _
            "hou 'ongedaan maken' binnen handbereik."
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
        Me.Tab4.Groups.Add(Me.Group3)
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
        'Group3
        '
        Me.Group3.Items.Add(Me.TekstfeedbackButton)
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
        Me.FeedbackVragenButton.Label = "@redactiehulp"
        Me.FeedbackVragenButton.Name = "FeedbackVragenButton"
        Me.FeedbackVragenButton.ScreenTip = "Stuurt het geselecteerde fragment door voor persoonlijke feedback"
        Me.FeedbackVragenButton.Visible = False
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
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()

    End Sub

    ''' <summary>
    ''' The settings path is resolved before the version check, because the imports below read their
    ''' files from instellingenfolderpad.
    ''' </summary>
    Private Sub EindredactieRibbon_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles Me.Load

        ' Onderzoek of bestand met instellingen, woordenlijst, en macro's in (Program Files (x86))\... staat of
        ' in Program Files\...

        ' Eerst x86 (voor 64bit)
        programmafolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        ' Bestaat niet? Dan Program Files
        If Not IO.Directory.Exists(IO.Path.Combine(programmafolder, "Chirojeugd-Vlaanderen vzw\Chiroredactie voor MS Word")) Then
            ' The ordinary root is taken without checking that the folder exists there; if it does
            ' not, the dictionary check below shows the warning and loading continues.
            programmafolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        End If

        ' The dictionary file and both macro files read at startup are all looked up in this one
        ' folder.
        instellingenfolderpad = IO.Path.Combine(programmafolder, "Chirojeugd-Vlaanderen vzw\Chiroredactie voor MS Word\AppData")

        ' Onderzoeken of de ontwikkelaarsbestanden wel aanwezig zijn
        If Not IO.File.Exists(IO.Path.Combine(instellingenfolderpad, "Chiroredactie.dic")) Then

            'Waarschuwingsbericht
            MessageBox.Show(My.Resources.OntbrekendeOntwikkelaarsbestandenWaarschuwingString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        End If

        ' Onderzoeken of dit de eerste versie is die de gebruiker opstart.  Indien wel, wordt het woordenboek toegevoegd.
        If My.Settings.LaatsteGebruikerVersie <> My.Application.Info.Version.ToString Then
            ' de macro's en het woordenboek moeten geïmporteerd worden
            WoordenboekImporteren("Chiroredactie.dic")
            ' Macrobestanden importeren
            MacrobestandImporteren("Redactiebewerkingen.txt")
            ' The Run below calls Sneltoetsen.SneltoetsenInstellen, a module whose name matches
            ' this file's base name, so this import has to come first.
            MacrobestandImporteren("Sneltoetsen.txt")

            Try
                ' Application.Run executes a VBA macro by name; any failure is only logged, so
                ' loading continues and the version is still recorded below.
                Globals.ThisAddIn.Application.Run("Sneltoetsen.SneltoetsenInstellen")
            Catch ex As Exception
                Foutlogger.Loggen(ex)
            End Try

            ' Recorded even when the imports or the macro failed, so they are not retried on the
            ' next start; only a different add-in version triggers this block again. Save writes
            ' the user setting at once.
            My.Settings.LaatsteGebruikerVersie = My.Application.Info.Version.ToString
            My.Settings.Save()
        End If

    End Sub
#Region "Opzoekingen"
    ''' <summary>
    ''' Every lookup button follows the same two steps: build a WebOpzoeking from its resource URL,
    ''' then call Uitvoeren; only the URL differs between handlers.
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

    ''' <summary>
    ''' VB identifiers are case-insensitive and the Handles clause does the binding, so the
    ''' different capitalisation of this handler's name has no effect.
    ''' </summary>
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

#Region "Eindredactie-functies"

    ''' <summary>
    ''' The catch logs the error and shows a fixed message instead of the exception text; the cursor
    ''' is reset after either path.
    ''' </summary>
    Private Sub TekstfeedbackButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TekstfeedbackButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            Eindredactie.RedactiefeedbackGeven()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(My.Resources.RedactiefeedbackFoutgelopenWaarschuwingString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The counting window is shown modeless, so the cursor is restored as soon as the window
    ''' opens, not when it closes; each click opens another window.
    ''' </summary>
    Private Sub TellenButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TellenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim TellenVenster As New WoordentellingVenster
        TellenVenster.Show()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Conversion handlers share one pattern: a fresh Conversie per click, and any exception is
    ''' logged and its message shown in an error box, so the failure does not reach Word.
    ''' </summary>
    Private Sub ConverteerOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsTekensConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub ConverteerNummeringButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ConverteerNummeringButton.Click
        Try
            conv = New Conversie
            conv.OpsommingsNummersConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub TelefoonnummerButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles TelefoonnummerButton.Click
        Try
            conv = New Conversie
            conv.TelefoonNummerConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub CodeKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeKaderButton.Click
        Try
            conv = New Conversie
            conv.KaderConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' The entered text goes to CodeInvoegen unchanged; the button's SuperTip asks users to keep it
    ''' short.
    ''' </summary>
    Private Sub CustomCodeButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CustomCodeButton.Click
        Dim lTekst As String
        lTekst = InputBox("Welke lay-outaanwijzing wil je rond de geselecteerde tekst zetten?")
        Me.CodeInvoegen(lTekst)
    End Sub

    ''' <summary>
    ''' Bold is applied before the code is inserted, so it affects the selection as it stood when
    ''' the button was clicked; the Cursief handler uses the same order with italic.
    ''' </summary>
    Private Sub CodeVetButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeVetButton.Click
        Globals.ThisAddIn.Application.Selection.Font.Bold = True
        Me.CodeInvoegen("vet")
    End Sub

    Private Sub CodeCursiefButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CodeCursiefButton.Click
        Globals.ThisAddIn.Application.Selection.Font.Italic = True
        Me.CodeInvoegen("cursief")
    End Sub

    ''' <summary>
    ''' This handler and the next three call Conversie without a Try block, so an exception from
    ''' them is not passed to Foutlogger here.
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

    ''' <summary>
    ''' Runs the editing pass and then always offers the feedback pass, even after a failure,
    ''' because the question comes after the Try block. The closing info box appears whatever the
    ''' answer.
    ''' </summary>
    Private Sub EindredactieButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieButton.Click
        Cursor.Current = Cursors.WaitCursor

        Try
            Eindredactie.Uitvoeren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' Na de eindredactie kan er nog tekstfeedback gegeven worden
        Cursor.Current = Cursors.Default

        ' The cursor is reset before this question so the prompt does not appear under a wait
        ' cursor; Yes runs the same feedback call and fixed error message as TekstfeedbackButton.
        If MessageBox.Show(My.Resources.RedactiefeedbackVraagString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            Try
                Eindredactie.RedactiefeedbackGeven()
            Catch ex As Exception
                Foutlogger.Loggen(ex)
                MessageBox.Show(My.Resources.RedactiefeedbackFoutgelopenWaarschuwingString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
            Cursor.Current = Cursors.Default
        End If

        MessageBox.Show(My.Resources.RedactiefeedbackAlsOpmerkingInfoString, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    Private Sub EindredactieVoltooienButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EindredactieVoltooienButton.Click
        ' Ends the editing session through the shared Eindredactie member; this handler does not
        ' catch exceptions.
        Eindredactie.Afsluiten()
    End Sub

    Private Sub RedactieGroup_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RedactieGroup.DialogLauncherClick
        MessageBox.Show(My.Resources.NogNietGeïmplementeerdString, _
            My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Each click builds a new modal dialog; ShowDialog blocks until the user closes it, and Close
    ''' is called afterwards whatever the result.
    ''' </summary>
    Private Sub VervangButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangButton.Click
        Dim locVervangString As String
        Dim locZoekString As String
        Dim locInstellingenVervangingDialoog As InstellingenVervangingVenster
        Dim locVervanging As Vervanging
        locInstellingenVervangingDialoog = New InstellingenVervangingVenster
        locVervanging = New Vervanging
        ' The text boxes are read only after OK. Cancel performs no replacement.
        If locInstellingenVervangingDialoog.ShowDialog = Windows.Forms.DialogResult.OK Then
            locZoekString = locInstellingenVervangingDialoog.ZoekwoordTextBox.Text
            locVervangString = locInstellingenVervangingDialoog.VervangwoordTextBox.Text
            ' The dialog's Start button has already replaced (honouring its case and confirm options).
        End If
        If Not locInstellingenVervangingDialoog Is Nothing Then
            locInstellingenVervangingDialoog.Close()
        End If
    End Sub

    ''' <summary>
    ''' VervangingenUitvoeren runs on a window that this handler never shows; the window is closed
    ''' as soon as the call returns.
    ''' </summary>
    Private Sub VervangMetOptiesButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles VervangMetOptiesButton.Click
        Dim locVervanging As VervangMetOptiesVenster
        locVervanging = New VervangMetOptiesVenster
        locVervanging.VervangingenUitvoeren()
        If Not locVervanging Is Nothing Then
            locVervanging.Close()
        End If
    End Sub

    Private Sub PlatteOpsommingButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteOpsommingButton.Click
        Try
            conv = New Conversie
            conv.OpsommingNaarPlatteTekstConverteren()
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the same Word separator value as PlatteTabelAlineaButton, but wraps the call in the
    ''' logging Try block.
    ''' </summary>
    Private Sub PlatKaderButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatKaderButton.Click
        Try
            conv = New Conversie()
            conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single house-style window. OpenForms is searched by form name: a new window opens
    ''' only after the user confirms the warning, and an open one is brought to the front instead.
    ''' </summary>
    Private Sub HuisstijlButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles HuisstijlButton.Click
        ' The Count check short-circuits the name lookup when no form is open at all.
        If Application.OpenForms.Count = 0 OrElse Application.OpenForms.Item("HuisstijlVenster") Is Nothing Then
            If MessageBox.Show(My.Resources.OpmaakOpsommingenWaarschuwingString, My.Resources.VraagString, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim HS As HuisstijlVenster
                HS = New HuisstijlVenster
                ' Show is modeless, so the handler returns while the window stays open, and the
                ' window is listed in OpenForms for the next click.
                HS.Show()
            End If
        Else
            If Not Application.OpenForms.Item("HuisstijlVenster") Is Nothing Then
                ' Zo wordt het scherm geactiveerd als het al open was, en er opnieuw op de
                ' knop geklikt werd
                Application.OpenForms.Item("HuisstijlVenster").Activate()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by the three code buttons. Unlike the other handlers, the error box shows only the
    ''' exception message, with no title or icon.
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
    ''' Replaces one VBA module in the Normal template with the copy in the settings folder. The
    ''' module name is the file name minus its last four characters, so the argument must end in a
    ''' four-character extension: 'Sneltoetsen.txt' (15 characters) gives 'Sneltoetsen' (11).
    ''' </summary>
    Private Sub MacrobestandImporteren(ByVal BestandsnaamParam As String)
        ' Importeren van de macro's, mét navigatie naar en detectie van het bestand

        Dim locMacrobestandsnaamZonderTXT As String
        Dim locMacroBestandsnaam As String
        locMacrobestandsnaamZonderTXT = Left(BestandsnaamParam, BestandsnaamParam.Length - 4)
        locMacroBestandsnaam = IO.Path.Combine(instellingenfolderpad, BestandsnaamParam)

        ' Code moet mogelijk niet uitgevoerd worden als het bestand niet gevonden wordt. Vormt waarschijnlijk echter
        ' een probleem wanneer er gesynchroniseerd wordt.

        ' Eerst wordt gecontroleerd of de macro in kwestie reeds in het programma aanwezig is.
        ' Als het huidig bestand reeds bestaande macro's bevat, worden die verwijderd.
        Dim locHuidigeMacro As Microsoft.Vbe.Interop.VBComponent
        ' Any component with that name is removed first, so the import replaces it instead of
        ' landing beside it; a failed removal is logged and shown, but the import is still
        ' attempted.
        For Each locHuidigeMacro In Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents
            If locHuidigeMacro.Name = locMacrobestandsnaamZonderTXT Then
                Try
                    Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents.Remove(locHuidigeMacro)
                Catch ex As Exception
                    Foutlogger.Loggen(ex)
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next
        ' Vervang eventueel oude vervangingen met nieuwe
        Try
            ' A failed import, such as a missing file, is logged and reported with a fixed
            ' message; the caller continues either way.
            Globals.ThisAddIn.Application.NormalTemplate.VBProject.VBComponents.Import(locMacroBestandsnaam)
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(My.Resources.MacrobestandImporterenMislukt)
        End Try
    End Sub

    ''' <summary>
    ''' Tab variant: the same call as the paragraph buttons, but with Word's tab separator.
    ''' </summary>
    Private Sub PlatteTabelTabsButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelTabsButton.Click
        conv = New Conversie
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByTabs)
    End Sub

    ''' <summary>
    ''' Makes the same call as PlatKaderButton, but without a Try block around it.
    ''' </summary>
    Private Sub PlatteTabelAlineaButton_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles PlatteTabelAlineaButton.Click
        conv = New Conversie
        conv.KaderVerwijderen(Word.WdTableFieldSeparator.wdSeparateByParagraphs)
    End Sub

#End Region
End Class
