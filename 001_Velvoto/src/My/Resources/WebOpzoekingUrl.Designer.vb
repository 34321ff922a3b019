Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class WebOpzoekingUrl
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Velvoto.WebOpzoekingUrl", GetType(WebOpzoekingUrl).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property Encyclo() As String
            Get
                Return ResourceManager.GetString("Encyclo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Google() As String
            Get
                Return ResourceManager.GetString("Google", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroeneBoekje() As String
            Get
                Return ResourceManager.GetString("GroeneBoekje", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Personagelijst() As String
            Get
                Return ResourceManager.GetString("Personagelijst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Spreekwoorden() As String
            Get
                Return ResourceManager.GetString("Spreekwoorden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SynoniemenNet() As String
            Get
                Return ResourceManager.GetString("SynoniemenNet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Taaladvies() As String
            Get
                Return ResourceManager.GetString("Taaladvies", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Taaltelefoon() As String
            Get
                Return ResourceManager.GetString("Taaltelefoon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UrlControle() As String
            Get
                Return ResourceManager.GetString("UrlControle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VanDale() As String
            Get
                Return ResourceManager.GetString("VanDale", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Voornamenlijst() As String
            Get
                Return ResourceManager.GetString("Voornamenlijst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VrtTaal() As String
            Get
                Return ResourceManager.GetString("VrtTaal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WikiPedia() As String
            Get
                Return ResourceManager.GetString("WikiPedia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WoordenOrg() As String
            Get
                Return ResourceManager.GetString("WoordenOrg", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
