' A SOAP client that asks a licence service whether an installation GUID holds a licence, either
' blocking or asynchronously. The synchronous path sends the GUID through Invoke and converts the
' first returned value to Boolean. The asynchronous path passes a shared callback to InvokeAsync.
' When the call finishes, that callback wraps the InvokeCompletedEventArgs in a typed args object
' and raises VerificaLicenzaCompleted. Each args class keeps the raw results array and converts
' element 0 to its own return type only when Result is read. Option Strict Off lets the CType
' calls on Object use runtime conversion rather than plain unboxing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Each delegate takes the sender and the args class with the same operation prefix, so a handler
''' can read that operation's typed Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub AttivaLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As AttivaLicenzaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub RestituisciDatasetCompletedEventHandler(ByVal sender As Object, ByVal e As RestituisciDatasetCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub PubblicaGUIDClienteCompletedEventHandler(ByVal sender As Object, ByVal e As PubblicaGUIDClienteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub VerificaLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As VerificaLicenzaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub DisattivazioneLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As DisattivazioneLicenzaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
Public Delegate Sub CodiceAttivazioneCompletedEventHandler(ByVal sender As Object, ByVal e As CodiceAttivazioneCompletedEventArgs)

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DisattivazioneLicenzaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the values unpacked from the SOAP response; element 0 is the operation's return value
    ''' and is the only element that Result reads.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly builds these args, passing the results, error, cancel
    ''' flag and user state taken from the protocol's completion args.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As Integer
        Get
            ' Throws if the call failed or was cancelled, so reading Result on such a call raises
            ' an exception instead of returning a default; check Error and Cancelled first.
            Me.RaiseExceptionIfNecessary
            ' The runtime conversion turns a Nothing element into 0, so a missing value cannot be
            ' told apart from a real 0.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class RestituisciDatasetCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element comes back as Nothing, and any value that is not a DataSet throws
            ' InvalidCastException, so callers must test for Nothing.
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AttivaLicenzaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element converts to 0 here as well.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PubblicaGUIDClienteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element converts to False, which looks the same as a negative answer.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class VerificaLicenzaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' As elsewhere, a Nothing element gives False, so a caller sees the same value as for
            ' a GUID without a licence.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<summary>
'''Completes an asynchronous operation.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CodiceAttivazioneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<summary>
    '''Gets the result from the asynchronous operation.
    '''</summary>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element stays Nothing rather than becoming an empty string.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<summary>
'''Client of the activation service. Only the operation the licence check calls is here.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServizioAttivazioniIntra2013Soap", [Namespace]:="http://tempuri.org/")>  _
Partial Public Class ServizioAttivazioniIntra2013
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Created on the first asynchronous call and then reused by every later call on this instance.
    ''' </summary>
    Private VerificaLicenzaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The address comes from the setting Intrastat2013/Servizi/ServizioAttivazioni; by default
    ''' the service on this machine.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' GetSetting reads the value from the current user's VB and VBA Program Settings area of
        ' the registry and falls back to the given local address when it is absent. It is read
        ' once per instance, so a later change applies only to new instances unless Url is set
        ' again.
        Me.Url = GetSetting("Intrastat2013", "Servizi", "ServizioAttivazioni", "http://127.0.0.1:8731/ServizioAttivazioniIntra2013.asmx")
        ' The value is in milliseconds, so 15000 means 15 seconds; a synchronous call that takes
        ' longer throws a WebException.
        Me.Timeout = 15000
    End Sub
    
    ''' <summary>
    ''' Raised only for calls started through VerificaLicenzaAsync; VerificaLicenza returns its
    ''' value directly and never raises this event.
    ''' </summary>
    Public Event VerificaLicenzaCompleted As VerificaLicenzaCompletedEventHandler
    
    '''<summary>
    '''True when the installation with this GUID holds a licence.
    '''</summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerificaLicenza", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function VerificaLicenza(ByVal GUIDCliente As String) As Boolean
        ' Blocks until the reply arrives. The string must match this method's name, because the
        ' protocol finds the SOAP action and namespaces from the attribute on that method.
        ' Renaming one without the other breaks the call. SOAP faults surface as exceptions here.
        Dim results() As Object = Me.Invoke("VerificaLicenza", New Object() {GUIDCliente})
        ' A Nothing element converts to False, the same value as a GUID without a licence.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub VerificaLicenzaAsync(ByVal GUIDCliente As String)
        ' Without a user state, the handler cannot tell apart several calls that are pending at
        ' the same time.
        Me.VerificaLicenzaAsync(GUIDCliente, Nothing)
    End Sub
    
    Public Overloads Sub VerificaLicenzaAsync(ByVal GUIDCliente As String, ByVal userState As Object)
        ' Checking for Nothing means the delegate is built once instead of on every call.
        If (Me.VerificaLicenzaOperationCompleted Is Nothing) Then
            Me.VerificaLicenzaOperationCompleted = AddressOf Me.OnVerificaLicenzaOperationCompleted
        End If
        ' Returns at once. The callback is posted through the synchronization context that is
        ' current when this runs, so in a UI thread the event is raised back on that thread.
        Me.InvokeAsync("VerificaLicenza", New Object() {GUIDCliente}, Me.VerificaLicenzaOperationCompleted, userState)
    End Sub
    
    Private Sub OnVerificaLicenzaOperationCompleted(ByVal arg As Object)
        ' VerificaLicenzaCompletedEvent is the hidden delegate field that VB creates for the
        ' event, and it is Nothing when no handler is attached. In that case the result, including
        ' any error, is dropped without notice.
        If (Not (Me.VerificaLicenzaCompletedEvent) Is Nothing) Then
            ' The protocol always hands this callback an InvokeCompletedEventArgs, so the cast
            ' matches what InvokeAsync produces.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The error and cancel flag are passed through unchanged, so the handler's call to
            ' Result rethrows them.
            RaiseEvent VerificaLicenzaCompleted(Me, New VerificaLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
End Class
