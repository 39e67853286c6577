Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cn.com.webxml.www
    
    ''' <summary>
    ''' Each remote operation appears three ways: a blocking function, a pair of Async subs that
    ''' start the call and return at once, and a private callback that turns the base class's
    ''' completion data into a typed event. One instance shares a single Url and a single credential
    ''' choice across all of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WeatherWebServiceSoap", [Namespace]:="http://WebXml.com.cn/")>  _
    Public Class WeatherWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for getSupportCity. It is created on the first async call and reused
        ''' after that; the four fields below do the same for their own operations.
        ''' </summary>
        Private getSupportCityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSupportProvinceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSupportDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWeatherbyCityNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWeatherbyCityNameProOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor found a
        ''' non-local address. While it is False, moving Url from a local to a remote address
        ''' switches default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The address comes from the application-scoped web service URL setting. Assigning it
            ' goes through the shadowed Url setter below.
            Me.Url = My.MySettings.Default.魔铃2012终极版_cn_com_webxml_www_WeatherWebService
            ' A localhost address on port 1024 or above gets the current Windows credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the previous line. The shadowed UseDefaultCredentials setter
                ' has just set the flag to True, and resetting it to False records that the choice
                ' was implicit, so the Url setter may undo it later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote address nothing was turned on implicitly, so the Url setter will
                ' never clear credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three conditions hold: the old
                ' address is local, the choice was implicit, and the new address is not local.
                ' Example: construct with localhost on port 8080, then set Url to a remote host,
                ' and default credentials go from True to False. If the caller had set
                ' UseDefaultCredentials to True first, it would stay True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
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
                ' Any explicit assignment, True or False, pins the choice so that later Url
                ' changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when getSupportCityAsync finishes, whether with a result, an error or a
        ''' cancellation; the four events below follow the same pattern for their operations.
        ''' </summary>
        Public Event getSupportCityCompleted As getSupportCityCompletedEventHandler
        
        Public Event getSupportProvinceCompleted As getSupportProvinceCompletedEventHandler
        
        Public Event getSupportDataSetCompleted As getSupportDataSetCompletedEventHandler
        
        Public Event getWeatherbyCityNameCompleted As getWeatherbyCityNameCompletedEventHandler
        
        Public Event getWeatherbyCityNameProCompleted As getWeatherbyCityNameProCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/getSupportCity", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSupportCity(ByVal byProvinceName As String) As String()
            ' Blocks until the response arrives. Invoke looks up this method by the given name to
            ' find the SOAP action and namespaces from its attribute, so the string must match the
            ' method name. A SOAP fault surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("getSupportCity", New Object() {byProvinceName})
            ' The wrapped response carries one value, the string array. If that element is null,
            ' the result is Nothing rather than an exception.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub getSupportCityAsync(ByVal byProvinceName As String)
            ' Convenience overload; the completion event's UserState will be Nothing.
            Me.getSupportCityAsync(byProvinceName, Nothing)
        End Sub
        
        Public Overloads Sub getSupportCityAsync(ByVal byProvinceName As String, ByVal userState As Object)
            ' The callback is bound lazily once, so repeated calls reuse the same delegate instead
            ' of allocating a new one.
            If (Me.getSupportCityOperationCompleted Is Nothing) Then
                Me.getSupportCityOperationCompleted = AddressOf Me.OngetSupportCityOperationCompleted
            End If
            ' Returns immediately. The base class runs the request and later passes
            ' InvokeCompletedEventArgs to the callback. userState comes back unchanged as the
            ' event's UserState, and it is the key that CancelAsync takes.
            Me.InvokeAsync("getSupportCity", New Object() {byProvinceName}, Me.getSupportCityOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSupportCityOperationCompleted(ByVal arg As Object)
            ' The test reads the hidden backing field that VB creates for the event. With no
            ' handler attached, the outcome, including any error, is dropped silently.
            If (Not (Me.getSupportCityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error and Cancelled are copied as they are and nothing is checked here.
                ' A failure surfaces only when a handler reads Result on the new args.
                RaiseEvent getSupportCityCompleted(Me, New getSupportCityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/getSupportProvince", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSupportProvince() As String()
            ' The argument array is empty because this operation takes no parameters.
            Dim results() As Object = Me.Invoke("getSupportProvince", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub getSupportProvinceAsync()
            Me.getSupportProvinceAsync(Nothing)
        End Sub
        
        Public Overloads Sub getSupportProvinceAsync(ByVal userState As Object)
            If (Me.getSupportProvinceOperationCompleted Is Nothing) Then
                Me.getSupportProvinceOperationCompleted = AddressOf Me.OngetSupportProvinceOperationCompleted
            End If
            ' Same flow as getSupportCityAsync: a lazy delegate, an immediate return, and
            ' completion reported through getSupportProvinceCompleted.
            Me.InvokeAsync("getSupportProvince", New Object(-1) {}, Me.getSupportProvinceOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSupportProvinceOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result is discarded.
            If (Not (Me.getSupportProvinceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSupportProvinceCompleted(Me, New getSupportProvinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/getSupportDataSet", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSupportDataSet() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("getSupportDataSet", New Object(-1) {})
            ' The response is deserialized into a DataSet. Its tables and columns are whatever the
            ' service sends, and this class does not check them.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub getSupportDataSetAsync()
            Me.getSupportDataSetAsync(Nothing)
        End Sub
        
        Public Overloads Sub getSupportDataSetAsync(ByVal userState As Object)
            If (Me.getSupportDataSetOperationCompleted Is Nothing) Then
                Me.getSupportDataSetOperationCompleted = AddressOf Me.OngetSupportDataSetOperationCompleted
            End If
            ' The outcome arrives through getSupportDataSetCompleted with the given userState.
            Me.InvokeAsync("getSupportDataSet", New Object(-1) {}, Me.getSupportDataSetOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSupportDataSetOperationCompleted(ByVal arg As Object)
            ' As with the other callbacks, nothing is raised unless a handler is attached.
            If (Not (Me.getSupportDataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSupportDataSetCompleted(Me, New getSupportDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/getWeatherbyCityName", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWeatherbyCityName(ByVal theCityName As String) As String()
            ' The city name is sent as given, with no trimming or validation.
            Dim results() As Object = Me.Invoke("getWeatherbyCityName", New Object() {theCityName})
            ' The weather data is returned as a flat string array exactly as the service sends it;
            ' its layout is not interpreted here.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub getWeatherbyCityNameAsync(ByVal theCityName As String)
            Me.getWeatherbyCityNameAsync(theCityName, Nothing)
        End Sub
        
        Public Overloads Sub getWeatherbyCityNameAsync(ByVal theCityName As String, ByVal userState As Object)
            If (Me.getWeatherbyCityNameOperationCompleted Is Nothing) Then
                Me.getWeatherbyCityNameOperationCompleted = AddressOf Me.OngetWeatherbyCityNameOperationCompleted
            End If
            ' The outcome arrives through getWeatherbyCityNameCompleted.
            Me.InvokeAsync("getWeatherbyCityName", New Object() {theCityName}, Me.getWeatherbyCityNameOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWeatherbyCityNameOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result and any error are dropped.
            If (Not (Me.getWeatherbyCityNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWeatherbyCityNameCompleted(Me, New getWeatherbyCityNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/getWeatherbyCityNamePro", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWeatherbyCityNamePro(ByVal theCityName As String, ByVal theUserID As String) As String()
            ' The parameters are sent in this order, city name first and user ID second, matching
            ' the service's wrapped request.
            Dim results() As Object = Me.Invoke("getWeatherbyCityNamePro", New Object() {theCityName, theUserID})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub getWeatherbyCityNameProAsync(ByVal theCityName As String, ByVal theUserID As String)
            Me.getWeatherbyCityNameProAsync(theCityName, theUserID, Nothing)
        End Sub
        
        Public Overloads Sub getWeatherbyCityNameProAsync(ByVal theCityName As String, ByVal theUserID As String, ByVal userState As Object)
            If (Me.getWeatherbyCityNameProOperationCompleted Is Nothing) Then
                Me.getWeatherbyCityNameProOperationCompleted = AddressOf Me.OngetWeatherbyCityNameProOperationCompleted
            End If
            ' The same two arguments in the same order as the blocking call; completion is
            ' reported through getWeatherbyCityNameProCompleted.
            Me.InvokeAsync("getWeatherbyCityNamePro", New Object() {theCityName, theUserID}, Me.getWeatherbyCityNameProOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWeatherbyCityNameProOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result is discarded.
            If (Not (Me.getWeatherbyCityNameProCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWeatherbyCityNameProCompleted(Me, New getWeatherbyCityNameProCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with this same userState. Its Completed
            ' event then reports Cancelled as True, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty address counts as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw, so an invalid
            ' value given to the Url setter fails here, before it is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Typed result for getSupportCityCompleted. Error, Cancelled and UserState are inherited from
    ''' AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSupportCityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the response array from the base class; only its first element is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws before returning if the call failed or was cancelled: a
                ' TargetInvocationException wrapping Error, or an InvalidOperationException on
                ' cancel. Handlers should check Error or Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed result for getSupportProvinceCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSupportProvinceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws the same way on an error or a cancellation, before the array is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed result for getSupportDataSetCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSupportDataSetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' After the error check, the first response element is cast to DataSet.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed result for getWeatherbyCityNameCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWeatherbyCityNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws the same way on an error or a cancellation.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed result for getWeatherbyCityNameProCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWeatherbyCityNameProCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws the same way on an error or a cancellation, so Result never returns data
                ' from a failed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
End Namespace
