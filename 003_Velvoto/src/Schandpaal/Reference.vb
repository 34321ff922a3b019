' Client proxy for a SOAP web service with three operations: uploading one correction entry,
' uploading a DataSet, and a test variant of the DataSet upload. Each operation has a blocking
' method that goes through Invoke and an asynchronous pair that goes through InvokeAsync. The
' asynchronous pair lazily creates one callback per operation, which turns the
' InvokeCompletedEventArgs into AsyncCompletedEventArgs and raises the matching event when a
' handler is attached. Url and UseDefaultCredentials are shadowed so the class can track whether
' credentials were chosen by the caller. The constructor turns on default credentials only for
' localhost addresses on port 1024 or higher, and moving the Url away from such an address turns
' them off again unless the caller set them.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Schandpaal
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceSoap", [Namespace]:="http://intranet/sint-joris/")>  _
    Public Class WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync; it is created on the first asynchronous call and reused
        ''' on every later one.
        ''' </summary>
        Private EntryUploadenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DatasetUploadenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Test_DatasetUploadenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller assigns UseDefaultCredentials, or when the constructor's URL was
        ''' not local; while true, the Url setter leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The address comes from the application settings, and the assignment runs through the
            ' shadowed Url setter below.
            Me.Url = Global.Velvoto.MySettings.Default.Allatix_voor_Word_Schandpaal_WebService
            ' For example, a localhost URL on port 8080 passes the check, so default credentials
            ' are switched on but the flag stays false and a later Url change may undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address, credentials count as settled, so later Url changes
                ' never alter them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL is local, credentials were set only
                ' implicitly, and the new URL is not local. Example: after construction with
                ' localhost port 8080, setting a remote host on port 80 turns default credentials
                ' off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so the shadowed setter, which would mark the choice as
                    ' explicit, is bypassed.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check needs the previous MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks credentials as explicit from
                ' then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event EntryUploadenCompleted As EntryUploadenCompletedEventHandler
        
        '''<remarks/>
        Public Event DatasetUploadenCompleted As DatasetUploadenCompletedEventHandler
        
        '''<remarks/>
        Public Event Test_DatasetUploadenCompleted As Test_DatasetUploadenCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://intranet/sint-joris/EntryUploaden", RequestNamespace:="http://intranet/sint-joris/", ResponseNamespace:="http://intranet/sint-joris/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EntryUploaden(ByVal FoutParam As String, ByVal VerbeteringParam As String, ByVal CommentaarParam As String, ByVal PublicatieParam As String, ByVal DatumParam As Date, ByVal AdNrParam As Integer)
            ' The argument array order must match the parameter order of the method; no response
            ' value is read, and failures come back as exceptions from Invoke.
            Me.Invoke("EntryUploaden", New Object() {FoutParam, VerbeteringParam, CommentaarParam, PublicatieParam, DatumParam, AdNrParam})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EntryUploadenAsync(ByVal FoutParam As String, ByVal VerbeteringParam As String, ByVal CommentaarParam As String, ByVal PublicatieParam As String, ByVal DatumParam As Date, ByVal AdNrParam As Integer)
            ' Starts the call with no userState, so callers cannot tell it apart from others in
            ' the completion event or cancel it by state.
            Me.EntryUploadenAsync(FoutParam, VerbeteringParam, CommentaarParam, PublicatieParam, DatumParam, AdNrParam, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EntryUploadenAsync(ByVal FoutParam As String, ByVal VerbeteringParam As String, ByVal CommentaarParam As String, ByVal PublicatieParam As String, ByVal DatumParam As Date, ByVal AdNrParam As Integer, ByVal userState As Object)
            If (Me.EntryUploadenOperationCompleted Is Nothing) Then
                Me.EntryUploadenOperationCompleted = AddressOf Me.OnEntryUploadenOperationCompleted
            End If
            ' userState travels with the request and comes back in the completion event; it is
            ' also the key CancelAsync uses.
            Me.InvokeAsync("EntryUploaden", New Object() {FoutParam, VerbeteringParam, CommentaarParam, PublicatieParam, DatumParam, AdNrParam}, Me.EntryUploadenOperationCompleted, userState)
        End Sub
        
        Private Sub OnEntryUploadenOperationCompleted(ByVal arg As Object)
            ' EntryUploadenCompletedEvent is the event's hidden backing delegate in VB; it is
            ' Nothing when no handler is attached, in which case the completion is dropped.
            If (Not (Me.EntryUploadenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState are passed on, since the operation returns
                ' no data.
                RaiseEvent EntryUploadenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://intranet/sint-joris/DatasetUploaden", RequestNamespace:="http://intranet/sint-joris/", ResponseNamespace:="http://intranet/sint-joris/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DatasetUploaden(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer)
            ' Sends the DataSet together with the number in a single blocking request.
            Me.Invoke("DatasetUploaden", New Object() {DatasetParam, AdNrParam})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DatasetUploadenAsync(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer)
            Me.DatasetUploadenAsync(DatasetParam, AdNrParam, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DatasetUploadenAsync(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer, ByVal userState As Object)
            ' Same lazy creation as for EntryUploaden, with one cached callback per operation.
            If (Me.DatasetUploadenOperationCompleted Is Nothing) Then
                Me.DatasetUploadenOperationCompleted = AddressOf Me.OnDatasetUploadenOperationCompleted
            End If
            Me.InvokeAsync("DatasetUploaden", New Object() {DatasetParam, AdNrParam}, Me.DatasetUploadenOperationCompleted, userState)
        End Sub
        
        Private Sub OnDatasetUploadenOperationCompleted(ByVal arg As Object)
            ' No handlers attached means the result, including any error, is discarded.
            If (Not (Me.DatasetUploadenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DatasetUploadenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://intranet/sint-joris/Test_DatasetUploaden", RequestNamespace:="http://intranet/sint-joris/", ResponseNamespace:="http://intranet/sint-joris/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Test_DatasetUploaden(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer)
            ' Same shape as DatasetUploaden, but aimed at the test operation on the service.
            Me.Invoke("Test_DatasetUploaden", New Object() {DatasetParam, AdNrParam})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Test_DatasetUploadenAsync(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer)
            Me.Test_DatasetUploadenAsync(DatasetParam, AdNrParam, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Test_DatasetUploadenAsync(ByVal DatasetParam As DataSet, ByVal AdNrParam As Integer, ByVal userState As Object)
            If (Me.Test_DatasetUploadenOperationCompleted Is Nothing) Then
                Me.Test_DatasetUploadenOperationCompleted = AddressOf Me.OnTest_DatasetUploadenOperationCompleted
            End If
            ' Uses its own callback and event, so completions of the test upload never raise
            ' DatasetUploadenCompleted.
            Me.InvokeAsync("Test_DatasetUploaden", New Object() {DatasetParam, AdNrParam}, Me.Test_DatasetUploadenOperationCompleted, userState)
        End Sub
        
        Private Sub OnTest_DatasetUploadenOperationCompleted(ByVal arg As Object)
            If (Not (Me.Test_DatasetUploadenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors from the service arrive in e.Error rather than as thrown exceptions.
                RaiseEvent Test_DatasetUploadenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with the same userState
            ' object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides the credential default: true only for host localhost on a port of 1024 or more.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Nothing yields false, so an unset URL never counts as local.
                Return false
            End If
            ' A malformed or relative string makes the Uri constructor throw, and the exception
            ' reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub EntryUploadenCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DatasetUploadenCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub Test_DatasetUploadenCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
