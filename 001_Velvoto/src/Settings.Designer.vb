Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Public NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property AdNr() As Integer
        Get
            Return CType(Me("AdNr"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("AdNr") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property LaatsteGebruikerVersie() As String
        Get
            Return CType(Me("LaatsteGebruikerVersie"), String)
        End Get
        Set(ByVal value As String)
            Me("LaatsteGebruikerVersie") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial")> _
    Public Property DefaultTitellettertype() As String
        Get
            Return CType(Me("DefaultTitellettertype"), String)
        End Get
        Set(ByVal value As String)
            Me("DefaultTitellettertype") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial")> _
    Public Property DefaultTekstlettertype() As String
        Get
            Return CType(Me("DefaultTekstlettertype"), String)
        End Get
        Set(ByVal value As String)
            Me("DefaultTekstlettertype") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("11")> _
    Public Property DefaultTekstlettergrootte() As Integer
        Get
            Return CType(Me("DefaultTekstlettergrootte"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("DefaultTekstlettergrootte") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("16")> _
    Public Property DefaultTitellettergrootte() As Integer
        Get
            Return CType(Me("DefaultTitellettergrootte"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("DefaultTitellettergrootte") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("http://intranet/mailservice/mailservice.asmx"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)> _
    Public Property Garnolio_voor_MS_Word_intranetmailer_MailService() As String
        Get
            Return CType(Me("Garnolio_voor_MS_Word_intranetmailer_MailService"), String)
        End Get
        Set(ByVal value As String)
            Me("Garnolio_voor_MS_Word_intranetmailer_MailService") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("http://intranet/projecten/webservice.asmx"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)> _
    Public Property Garnolio_voor_MS_Word_projectservice_WebService() As String
        Get
            Return CType(Me("Garnolio_voor_MS_Word_projectservice_WebService"), String)
        End Get
        Set(ByVal value As String)
            Me("Garnolio_voor_MS_Word_projectservice_WebService") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property InternVensterVoorOpzoekingen() As Boolean
        Get
            Return CType(Me("InternVensterVoorOpzoekingen"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("InternVensterVoorOpzoekingen") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("helpdesk@redactie.example")> _
    Public ReadOnly Property MailserviceAfzenderadres() As String
        Get
            Return CType(Me("MailserviceAfzenderadres"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Garnolio")> _
    Public ReadOnly Property MailserviceApplicatienaam() As String
        Get
            Return CType(Me("MailserviceApplicatienaam"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property MijnContactgegevens() As String
        Get
            Return CType(Me("MijnContactgegevens"), String)
        End Get
        Set(ByVal value As String)
            Me("MijnContactgegevens") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("120")> _
    Public Property TaalcorrectieTekensPerMinuut() As Integer
        Get
            Return CType(Me("TaalcorrectieTekensPerMinuut"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TaalcorrectieTekensPerMinuut") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Chirojeugd-Vlaanderen vzw\Chiroredactie voor MS Word\AppData")> _
    Public Property Verbeteringsinstellingenpad() As String
        Get
            Return CType(Me("Verbeteringsinstellingenpad"), String)
        End Get
        Set(ByVal value As String)
            Me("Verbeteringsinstellingenpad") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8080/Schandpaal/WebService.asmx"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)> _
    Public Property Allatix_voor_Word_Schandpaal_WebService() As String
        Get
            Return CType(Me("Allatix_voor_Word_Schandpaal_WebService"), String)
        End Get
        Set(ByVal value As String)
            Me("Allatix_voor_Word_Schandpaal_WebService") = value
        End Set
    End Property
End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Velvoto.MySettings
            Get
                Return Global.Velvoto.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
