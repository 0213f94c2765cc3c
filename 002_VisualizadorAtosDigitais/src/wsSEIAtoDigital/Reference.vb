' Client proxy for a remote SOAP validation operation that takes an XML string plus three
' by-reference strings and returns a Boolean. The synchronous method sends all four values through
' Invoke and copies the reply back into the reference arguments. The asynchronous path passes the
' same values to InvokeAsync with a cached callback, which wraps the reply in an event-args object
' and raises the completed event. Url and UseDefaultCredentials share a flag, so that credentials
' switched on automatically for a localhost endpoint are switched off on moving to another host,
' unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsSEIAtoDigital

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SEIAtoDigitalSoap", [Namespace]:="http://www.tjrj.jus.br/")>  _
    Public Class SEIAtoDigital
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first asynchronous call and reused by every later one.
        ''' </summary>
        Private ValidaAtoDigitalOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once credentials count as chosen by the caller; while false, the Url setter may
        ''' clear default credentials on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings; a localhost address on port 1024 or
            ' above turns on default credentials, and any other address marks credentials as
            ' chosen so later Url changes leave them alone.
            Me.Url = My.MySettings.Default.Interface_wsSEIAtoDigital_SEIAtoDigital
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' For example, if the old Url is localhost:8080, credentials were set
                ' automatically and the new Url names a remote host, then default credentials are
                ' cleared; once the caller has assigned UseDefaultCredentials, this branch no
                ' longer applies.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, true or false, locks the value against resets driven by Url.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event ValidaAtoDigitalCompleted As ValidaAtoDigitalCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tjrj.jus.br/ValidaAtoDigital", RequestNamespace:="http://www.tjrj.jus.br/", ResponseNamespace:="http://www.tjrj.jus.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaAtoDigital(ByVal strXmlAto As String, ByRef pNomeTabeliao As String, ByRef pSelo As String, ByRef pAleatorio As String) As Boolean
            ' The starting values of the reference strings are sent as well; index 0 holds the
            ' return value and indexes 1 to 3 hold the updated strings in parameter order.
            Dim results() As Object = Me.Invoke("ValidaAtoDigital", New Object() {strXmlAto, pNomeTabeliao, pSelo, pAleatorio})
            pNomeTabeliao = CType(results(1),String)
            pSelo = CType(results(2),String)
            pAleatorio = CType(results(3),String)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' These strings are passed by value, so updated values come back only through the
        ''' completed event's arguments.
        ''' </summary>
        Public Overloads Sub ValidaAtoDigitalAsync(ByVal strXmlAto As String, ByVal pNomeTabeliao As String, ByVal pSelo As String, ByVal pAleatorio As String)
            Me.ValidaAtoDigitalAsync(strXmlAto, pNomeTabeliao, pSelo, pAleatorio, Nothing)
        End Sub

        Public Overloads Sub ValidaAtoDigitalAsync(ByVal strXmlAto As String, ByVal pNomeTabeliao As String, ByVal pSelo As String, ByVal pAleatorio As String, ByVal userState As Object)
            If (Me.ValidaAtoDigitalOperationCompleted Is Nothing) Then
                Me.ValidaAtoDigitalOperationCompleted = AddressOf Me.OnValidaAtoDigitalOperationCompleted
            End If
            Me.InvokeAsync("ValidaAtoDigital", New Object() {strXmlAto, pNomeTabeliao, pSelo, pAleatorio}, Me.ValidaAtoDigitalOperationCompleted, userState)
        End Sub

        Private Sub OnValidaAtoDigitalOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped, including any error it carries.
            If (Not (Me.ValidaAtoDigitalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results are passed on without checks; the argument properties check for an
                ' error before reading them.
                RaiseEvent ValidaAtoDigitalCompleted(Me, New ValidaAtoDigitalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards the cancellation of the pending call that was started with the same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' The host must be localhost (in any letter case) on a port of at least 1024:
        ''' localhost:8080 gives true, while plain localhost defaults to port 80 and gives false. A
        ''' non-empty string that is not a valid absolute URI makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidaAtoDigitalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Reply array in the same order as the synchronous Invoke results.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws if the call failed or was cancelled, so results are read only after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property

        Public ReadOnly Property pNomeTabeliao() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property

        Public ReadOnly Property pSelo() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property

        Public ReadOnly Property pAleatorio() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ValidaAtoDigitalCompletedEventHandler(ByVal sender As Object, ByVal e As ValidaAtoDigitalCompletedEventArgs)

End Namespace
