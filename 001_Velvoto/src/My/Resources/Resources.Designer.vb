Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Velvoto.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property AlsDortatraUitlegString() As String
            Get
                Return ResourceManager.GetString("AlsDortatraUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AutomatischeEindredactieUitgevoerdString() As String
            Get
                Return ResourceManager.GetString("AutomatischeEindredactieUitgevoerdString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BedragNotatieGeluktString() As String
            Get
                Return ResourceManager.GetString("BedragNotatieGeluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BedragNotatieMisluktString() As String
            Get
                Return ResourceManager.GetString("BedragNotatieMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BeginnenEnNogIetsWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("BeginnenEnNogIetsWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BekomenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("BekomenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BekwaamheidstwijfelUitlegString() As String
            Get
                Return ResourceManager.GetString("BekwaamheidstwijfelUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BevatNogVragenString() As String
            Get
                Return ResourceManager.GetString("BevatNogVragenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BinSpatiëringToegepastString() As String
            Get
                Return ResourceManager.GetString("BinSpatiëringToegepastString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BronvermeldingWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("BronvermeldingWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChirospatiëringToegepastString() As String
            Get
                Return ResourceManager.GetString("ChirospatiëringToegepastString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ChirospatiëringUitgesteldString() As String
            Get
                Return ResourceManager.GetString("ChirospatiëringUitgesteldString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ClichéWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("ClichéWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ControlegegevensNietGevondenFout() As String
            Get
                Return ResourceManager.GetString("ControlegegevensNietGevondenFout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DiversiteitstaalWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("DiversiteitstaalWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DubbeleOokUitlegString() As String
            Get
                Return ResourceManager.GetString("DubbeleOokUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EindredactieAfgerondString() As String
            Get
                Return ResourceManager.GetString("EindredactieAfgerondString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EindredactieBegonnenString() As String
            Get
                Return ResourceManager.GetString("EindredactieBegonnenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EindredactieFinaliserenMisluktString() As String
            Get
                Return ResourceManager.GetString("EindredactieFinaliserenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EindredactieFoutenString() As String
            Get
                Return ResourceManager.GetString("EindredactieFoutenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EindredactieResettenString() As String
            Get
                Return ResourceManager.GetString("EindredactieResettenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FinaliserenMisluktString() As String
            Get
                Return ResourceManager.GetString("FinaliserenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FotoTrekkenUitlegString() As String
            Get
                Return ResourceManager.GetString("FotoTrekkenUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FotoTrekkenUrlString() As String
            Get
                Return ResourceManager.GetString("FotoTrekkenUrlString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FoutString() As String
            Get
                Return ResourceManager.GetString("FoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FragmentSelectieFoutString() As String
            Get
                Return ResourceManager.GetString("FragmentSelectieFoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GeenGekendNrFout() As String
            Get
                Return ResourceManager.GetString("GeenGekendNrFout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GeenInternetverbindingOfTrageBrowserFoutString() As String
            Get
                Return ResourceManager.GetString("GeenInternetverbindingOfTrageBrowserFoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GeenJeGevonden() As String
            Get
                Return ResourceManager.GetString("GeenJeGevonden", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GeenNaamGevondenFout() As String
            Get
                Return ResourceManager.GetString("GeenNaamGevondenFout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GeenTekstInSelectieFoutString() As String
            Get
                Return ResourceManager.GetString("GeenTekstInSelectieFoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GegevensOnvolledigOfOnjuistString() As String
            Get
                Return ResourceManager.GetString("GegevensOnvolledigOfOnjuistString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property HandleidingUrlString() As String
            Get
                Return ResourceManager.GetString("HandleidingUrlString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property InDeGatenUitlegString() As String
            Get
                Return ResourceManager.GetString("InDeGatenUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property InfoString() As String
            Get
                Return ResourceManager.GetString("InfoString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property InstellingenAutomatischVervangenOntbrekenString() As String
            Get
                Return ResourceManager.GetString("InstellingenAutomatischVervangenOntbrekenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IntranetverbindingFoutString() As String
            Get
                Return ResourceManager.GetString("IntranetverbindingFoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property JournalistiekDoelIsWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("JournalistiekDoelIsWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property JournalistiekFeitIsWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("JournalistiekFeitIsWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KlaarVoorLayOutString() As String
            Get
                Return ResourceManager.GetString("KlaarVoorLayOutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KlaarVoorTaalcorrectieString() As String
            Get
                Return ResourceManager.GetString("KlaarVoorTaalcorrectieString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property knight3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("knight3", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property KopiërenMisluktDusZelfDoenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("KopiërenMisluktDusZelfDoenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property KuisenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("KuisenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Lokaal_bestand_voor_taalcorrectie_melding() As String
            Get
                Return ResourceManager.GetString("Lokaal_bestand_voor_taalcorrectie_melding", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MacrobestandImporterenMislukt() As String
            Get
                Return ResourceManager.GetString("MacrobestandImporterenMislukt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MacromoduleImporterenVraagString() As String
            Get
                Return ResourceManager.GetString("MacromoduleImporterenVraagString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MitsUitlegString() As String
            Get
                Return ResourceManager.GetString("MitsUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MitsWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("MitsWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NagelezenBestandKopiërenString() As String
            Get
                Return ResourceManager.GetString("NagelezenBestandKopiërenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NogNietGeïmplementeerdString() As String
            Get
                Return ResourceManager.GetString("NogNietGeïmplementeerdString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NogOpmerkingenString() As String
            Get
                Return ResourceManager.GetString("NogOpmerkingenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OfflineVerbeteringenString() As String
            Get
                Return ResourceManager.GetString("OfflineVerbeteringenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OngeldigeOpzoekingFoutString() As String
            Get
                Return ResourceManager.GetString("OngeldigeOpzoekingFoutString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OntbrekendeOntwikkelaarsbestandenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("OntbrekendeOntwikkelaarsbestandenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OpmaakOpsommingenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("OpmaakOpsommingenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PassivitisWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("PassivitisWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PoetsenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("PoetsenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PuberleestekensUitlegString() As String
            Get
                Return ResourceManager.GetString("PuberleestekensUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RedactiefeedbackAlsOpmerkingInfoString() As String
            Get
                Return ResourceManager.GetString("RedactiefeedbackAlsOpmerkingInfoString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RedactiefeedbackFoutgelopenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("RedactiefeedbackFoutgelopenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RedactiefeedbackVraagString() As String
            Get
                Return ResourceManager.GetString("RedactiefeedbackVraagString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StopwoordWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("StopwoordWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SuperscriptInRangtelwoordenGeluktString() As String
            Get
                Return ResourceManager.GetString("SuperscriptInRangtelwoordenGeluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SuperscriptInRangtelwoordenMisluktString() As String
            Get
                Return ResourceManager.GetString("SuperscriptInRangtelwoordenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SuperWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("SuperWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Switchen_naar_http() As String
            Get
                Return ResourceManager.GetString("Switchen_naar_http", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Switchen_naar_https() As String
            Get
                Return ResourceManager.GetString("Switchen_naar_https", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TaalcorrectieAfgewerktString() As String
            Get
                Return ResourceManager.GetString("TaalcorrectieAfgewerktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TaalcorrectieFinaliserenMisluktString() As String
            Get
                Return ResourceManager.GetString("TaalcorrectieFinaliserenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TaalcorrectieResettenString() As String
            Get
                Return ResourceManager.GetString("TaalcorrectieResettenString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TaalcorrectieVoorlopigAfgerondString() As String
            Get
                Return ResourceManager.GetString("TaalcorrectieVoorlopigAfgerondString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TelNrNotatieGeluktString() As String
            Get
                Return ResourceManager.GetString("TelNrNotatieGeluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TelNrNotatieMisluktString() As String
            Get
                Return ResourceManager.GetString("TelNrNotatieMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TerugvindenWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("TerugvindenWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TwijfelstijlUitlegString() As String
            Get
                Return ResourceManager.GetString("TwijfelstijlUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UploadenMisluktConcatString() As String
            Get
                Return ResourceManager.GetString("UploadenMisluktConcatString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UploadenMisluktString() As String
            Get
                Return ResourceManager.GetString("UploadenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UrlOpgeslagen() As String
            Get
                Return ResourceManager.GetString("UrlOpgeslagen", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UrlVerkortingUitlegString() As String
            Get
                Return ResourceManager.GetString("UrlVerkortingUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UurnotatieGeluktString() As String
            Get
                Return ResourceManager.GetString("UurnotatieGeluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UurnotatieMisluktString() As String
            Get
                Return ResourceManager.GetString("UurnotatieMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VaagtaalWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("VaagtaalWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VerouderdTaalgebruikWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("VerouderdTaalgebruikWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VervangingenGeluktString() As String
            Get
                Return ResourceManager.GetString("VervangingenGeluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VervangingenOpnieuwString() As String
            Get
                Return ResourceManager.GetString("VervangingenOpnieuwString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VerwijderenMisluktDusTweeVersiesWaarschuwingString() As String
            Get
                Return ResourceManager.GetString("VerwijderenMisluktDusTweeVersiesWaarschuwingString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VerwijderenMisluktString() As String
            Get
                Return ResourceManager.GetString("VerwijderenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VoltooienZonderEindredactieWaarschuwing() As String
            Get
                Return ResourceManager.GetString("VoltooienZonderEindredactieWaarschuwing", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VraagString() As String
            Get
                Return ResourceManager.GetString("VraagString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WatBetreftUitlegString() As String
            Get
                Return ResourceManager.GetString("WatBetreftUitlegString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WatBetreftUrlString() As String
            Get
                Return ResourceManager.GetString("WatBetreftUrlString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property windows_users() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("windows_users", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WoordenboekImporterenMisluktString() As String
            Get
                Return ResourceManager.GetString("WoordenboekImporterenMisluktString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WoordentellingConcatString() As String
            Get
                Return ResourceManager.GetString("WoordentellingConcatString", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
