Option Strict On
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Handler signature for when an asynchronous licence check finishes; e carries the outcome to
''' subscribers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
Public Delegate Sub VerificaLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As VerificaLicenzaCompletedEventArgs)

''' <summary>
''' Outcome of an asynchronous licence check: Result is the service's answer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class VerificaLicenzaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw values returned by the SOAP call; only the first element is read, as the Boolean answer
    ''' to the licence check.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Error, cancellation flag and caller state go to the base class, so that
    ''' RaiseExceptionIfNecessary can act on them when Result is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' A failed or cancelled call surfaces here as an exception instead of reaching the
            ' cast of its results.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Boolean)
        End Get
    End Property
End Class

''' <summary>
''' Client of the activation service; its address comes from the settings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServizioAttivazioniIntra2023Soap", [Namespace]:="http://tempuri.org/")>  _
Partial Public Class ServizioAttivazioniIntra2023
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Callback shared by every asynchronous call on this instance; VerificaLicenzaAsync creates it
    ''' on first use and reuses it afterwards.
    ''' </summary>
    Private VerificaLicenzaOperationCompleted As System.Threading.SendOrPostCallback

    Public Sub New()
        MyBase.New()
        ' The endpoint address is read from the application settings once, at construction;
        ' assigning Url later redirects only the calls made after that.
        Me.Url = Global.RegistrazioneIntrastat2023.ServizioAttivazioniIntra2023.My.Settings.RegistrazioneIntrastat2023_ServizioAttivazioniIntra2023_ServizioAttivazioniIntra2023
    End Sub

    Public Event VerificaLicenzaCompleted As VerificaLicenzaCompletedEventHandler

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerificaLicenza", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function VerificaLicenza(ByVal Seriale As String, ByVal Licenza As String) As Boolean
        ' Invoke sends Seriale and Licenza, in this order, as the wrapped request elements and
        ' blocks until the reply arrives; a SOAP fault comes back as an exception.
        Dim results() As Object = Me.Invoke("VerificaLicenza", New Object() {Seriale, Licenza})
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub VerificaLicenzaAsync(ByVal Seriale As String, ByVal Licenza As String)
        ' Passing Nothing as userState leaves handlers no state with which to tell overlapping
        ' calls apart.
        Me.VerificaLicenzaAsync(Seriale, Licenza, Nothing)
    End Sub

    Public Overloads Sub VerificaLicenzaAsync(ByVal Seriale As String, ByVal Licenza As String, ByVal userState As Object)
        If (Me.VerificaLicenzaOperationCompleted Is Nothing) Then
            Me.VerificaLicenzaOperationCompleted = AddressOf Me.OnVerificaLicenzaOperationCompleted
        End If
        ' InvokeAsync returns at once, and the outcome arrives later through the callback.
        Me.InvokeAsync("VerificaLicenza", New Object() {Seriale, Licenza}, Me.VerificaLicenzaOperationCompleted, userState)
    End Sub

    Private Sub OnVerificaLicenzaOperationCompleted(ByVal arg As Object)
        ' The argument is the InvokeCompletedEventArgs built for this call; its four values are
        ' handed on so that subscribers read the answer through Result.
        Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
        ' With no subscriber, RaiseEvent does nothing and the outcome is dropped.
        RaiseEvent VerificaLicenzaCompleted(Me, New VerificaLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
    End Sub
End Class
