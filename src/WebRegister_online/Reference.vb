' Wraps a SOAP web service with three operations: RegisterProduct returns a string array, while
' AppStart and FunctionStart send values and return nothing. Each operation can be called
' synchronously through Invoke, or asynchronously through InvokeAsync, where a cached callback
' turns the framework's completion data into the matching Completed event. The shadowed Url and
' UseDefaultCredentials properties share one flag that records whether credentials were chosen
' explicitly. That flag decides whether moving the endpoint off localhost turns default
' credentials off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebRegister_online
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RegSoap", [Namespace]:="http://www.registration-vendor.example/register/")>  _
    Public Class Reg
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync; created on the first asynchronous call and reused after
        ''' that, so each instance holds at most one delegate per operation.
        ''' </summary>
        Private RegisterProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AppStartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionStartOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a localhost
        ''' endpoint; any assignment through UseDefaultCredentials sets it to true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowed
            ' Url setter.
            Me.Url = My.MySettings.Default.CalvoRio_WebRegister_Reg
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which marks the flag true, so
                ' the next line must follow it to record that the choice was automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to true, so later Url changes never
                ' touch the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the check, because the check reads the old
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, even to the current value, stops the Url setter from
                ' changing credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RegisterProductCompleted As RegisterProductCompletedEventHandler
        
        Public Event AppStartCompleted As AppStartCompletedEventHandler
        
        Public Event FunctionStartCompleted As FunctionStartCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registration-vendor.example/register/RegisterProduct", RequestNamespace:="http://www.registration-vendor.example/register/", ResponseNamespace:="http://www.registration-vendor.example/register/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterProduct(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal MS_ID As String, ByVal HDNum As String, ByVal Anwendername As String, ByVal otherInfos As String) As String()
            ' The arguments are passed by position in the order of the method parameters. The
            ' first element of the response is the returned string array.
            Dim results() As Object = Me.Invoke("RegisterProduct", New Object() {AppID, AppVersion, Customername, MS_ID, HDNum, Anwendername, otherInfos})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub RegisterProductAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal MS_ID As String, ByVal HDNum As String, ByVal Anwendername As String, ByVal otherInfos As String)
            ' Passing Nothing as userState leaves this call with no token to tell it apart from
            ' other calls, so CancelAsync cannot single it out.
            Me.RegisterProductAsync(AppID, AppVersion, Customername, MS_ID, HDNum, Anwendername, otherInfos, Nothing)
        End Sub
        
        Public Overloads Sub RegisterProductAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal MS_ID As String, ByVal HDNum As String, ByVal Anwendername As String, ByVal otherInfos As String, ByVal userState As Object)
            ' The delegate is created only once and reused for every later asynchronous
            ' RegisterProduct call.
            If (Me.RegisterProductOperationCompleted Is Nothing) Then
                Me.RegisterProductOperationCompleted = AddressOf Me.OnRegisterProductOperationCompleted
            End If
            Me.InvokeAsync("RegisterProduct", New Object() {AppID, AppVersion, Customername, MS_ID, HDNum, Anwendername, otherInfos}, Me.RegisterProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterProductOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completion is dropped without reading the results or any
            ' error.
            If (Not (Me.RegisterProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is stored as it is; it is unpacked and error-checked only
                ' when the handler reads Result.
                RaiseEvent RegisterProductCompleted(Me, New RegisterProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registration-vendor.example/register/AppStart", RequestNamespace:="http://www.registration-vendor.example/register/", ResponseNamespace:="http://www.registration-vendor.example/register/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AppStart(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String)
            ' Any response values are discarded; a failed call shows up as an exception from
            ' Invoke.
            Me.Invoke("AppStart", New Object() {AppID, AppVersion, Customername})
        End Sub
        
        Public Overloads Sub AppStartAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String)
            Me.AppStartAsync(AppID, AppVersion, Customername, Nothing)
        End Sub
        
        ''' <summary>
        ''' Works like RegisterProductAsync, but its completion carries only the error, cancellation
        ''' and userState.
        ''' </summary>
        Public Overloads Sub AppStartAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal userState As Object)
            If (Me.AppStartOperationCompleted Is Nothing) Then
                Me.AppStartOperationCompleted = AddressOf Me.OnAppStartOperationCompleted
            End If
            Me.InvokeAsync("AppStart", New Object() {AppID, AppVersion, Customername}, Me.AppStartOperationCompleted, userState)
        End Sub
        
        Private Sub OnAppStartOperationCompleted(ByVal arg As Object)
            If (Not (Me.AppStartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is used because the operation returns no value.
                RaiseEvent AppStartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registration-vendor.example/register/FunctionStart", RequestNamespace:="http://www.registration-vendor.example/register/", ResponseNamespace:="http://www.registration-vendor.example/register/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub FunctionStart(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal Functionname As String)
            Me.Invoke("FunctionStart", New Object() {AppID, AppVersion, Customername, Functionname})
        End Sub
        
        Public Overloads Sub FunctionStartAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal Functionname As String)
            Me.FunctionStartAsync(AppID, AppVersion, Customername, Functionname, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy callback pattern as the other asynchronous methods, with the extra
        ''' Functionname argument.
        ''' </summary>
        Public Overloads Sub FunctionStartAsync(ByVal AppID As String, ByVal AppVersion As String, ByVal Customername As String, ByVal Functionname As String, ByVal userState As Object)
            If (Me.FunctionStartOperationCompleted Is Nothing) Then
                Me.FunctionStartOperationCompleted = AddressOf Me.OnFunctionStartOperationCompleted
            End If
            Me.InvokeAsync("FunctionStart", New Object() {AppID, AppVersion, Customername, Functionname}, Me.FunctionStartOperationCompleted, userState)
        End Sub
        
        Private Sub OnFunctionStartOperationCompleted(ByVal arg As Object)
            If (Not (Me.FunctionStartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is used because the operation returns no value.
                RaiseEvent FunctionStartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this userState; calls
        ''' started with Nothing share the same token.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost, compared without regard to case,
        ''' and its port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL is treated as not local. Other strings go on to the Uri constructor,
            ' which throws if the string is not a valid absolute URI.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array from InvokeCompletedEventArgs; the first element is the operation's
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws if the call failed or was cancelled, so handlers check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Signature for handlers of RegisterProductCompleted; they receive the typed result wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0")>  _
    Public Delegate Sub RegisterProductCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterProductCompletedEventArgs)
    
    ''' <summary>
    ''' AppStart returns no value, so its handlers get only the standard completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0")>  _
    Public Delegate Sub AppStartCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' FunctionStart also returns no value, so its handlers get the standard completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0")>  _
    Public Delegate Sub FunctionStartCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
