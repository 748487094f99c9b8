' Calls an automation web service over SOAP/HTTP, built on SoapHttpClientProtocol. Each remote
' operation has a blocking method that passes the operation name and an argument array to Invoke
' and casts the first result element. Each also has a pair of Async overloads that call
' InvokeAsync with a callback created on first use; that callback turns the
' InvokeCompletedEventArgs into the operation's Completed event. The constructor reads the
' endpoint from application settings. The shadowed Url and UseDefaultCredentials properties share
' one flag, so default credentials switched on automatically for a localhost endpoint are switched
' off again when the URL moves elsewhere, unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace XIAAutomationWS
    
    ''' <summary>
    ''' The binding name and namespace here, together with the action and namespace strings on each
    ''' method, must match the service's contract. If they differ, requests are rejected or
    ''' responses do not map onto return values. DebuggerStepThrough makes the debugger step over
    ''' these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="XIA AutomationSoap", [Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class XIAAutomation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The callback for each operation stays Nothing until the first Async call for that
        ''' operation creates it, and is then reused for every later call. The nine fields below
        ''' follow the same rule.
        ''' </summary>
        Private WhoAmIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GET_AutomationProfileNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GET_AutomationVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GET_RegualarExpressionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DO_ValidateVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DO_TestValidateVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DO_AbortAutomationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DO_AbortProvisionForAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DO_AutomationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GET_CurrentAutomationStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is True once a caller has assigned UseDefaultCredentials, or when the constructor found
        ''' a non-local URL. While it is False, the Url setter may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigning Me.Url goes through the shadowed setter, not straight to the base property.
        ''' The flag is still False at that point, so only the base URL's locality decides whether
        ''' that setter touches credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.ClientTools_XIAAutomationWS_XIA_x0020_Automation
            ' Example: a localhost URL on port 8080 enables default credentials; the same host on
            ' port 80 does not, because IsLocalFileSystemWebService needs a port of at least 1024.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it marks the credentials as
                ' automatic, so a later move to a remote URL can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL, the flag is set so that later Url changes never
                ' alter credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: code holding this object through a base-class reference sets the
        ''' base Url directly and skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, credentials were not
                ' set explicitly, and the new URL is not local. Example: constructed on a
                ' localhost port 8080 URL, then set to a remote host, so default credentials are
                ' switched off. Moving back to localhost afterwards does not switch them on again,
                ' because nothing here ever sets them to True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly rather than Me.UseDefaultCredentials, so
                    ' the flag stays False and this change does not count as an explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even of the current value, marks the credentials
        ''' as explicit. From then on, Url changes leave them alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only from its matching On...OperationCompleted handler.
        ''' That handler runs through the SendOrPostCallback given to InvokeAsync, which the base
        ''' class posts back to the synchronization context captured when the call started.
        ''' </summary>
        Public Event WhoAmICompleted As WhoAmICompletedEventHandler
        
        Public Event GET_AutomationProfileNamesCompleted As GET_AutomationProfileNamesCompletedEventHandler
        
        Public Event GET_AutomationVariablesCompleted As GET_AutomationVariablesCompletedEventHandler
        
        Public Event GET_RegualarExpressionCompleted As GET_RegualarExpressionCompletedEventHandler
        
        Public Event DO_ValidateVariablesCompleted As DO_ValidateVariablesCompletedEventHandler
        
        Public Event DO_TestValidateVariablesCompleted As DO_TestValidateVariablesCompletedEventHandler
        
        Public Event DO_AbortAutomationCompleted As DO_AbortAutomationCompletedEventHandler
        
        Public Event DO_AbortProvisionForAccountCompleted As DO_AbortProvisionForAccountCompletedEventHandler
        
        Public Event DO_AutomationCompleted As DO_AutomationCompletedEventHandler
        
        Public Event GET_CurrentAutomationStatusCompleted As GET_CurrentAutomationStatusCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped style: the parameters become child elements of one request
        ''' element named after the operation, in the order of the argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/WhoAmI", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WhoAmI() As String
            ' New Object(-1) {} is an empty array, meaning the operation sends no parameters.
            ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
            ' error.
            Dim results() As Object = Me.Invoke("WhoAmI", New Object(-1) {})
            ' Element 0 of the results holds the operation's return value. With Option Strict Off,
            ' CType converts it at run time and throws if the types do not match.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. userState is handed back in the event arguments and is the
        ''' value CancelAsync matches on, so callers that need to cancel or tell calls apart should
        ''' use the other overload.
        ''' </summary>
        Public Overloads Sub WhoAmIAsync()
            Me.WhoAmIAsync(Nothing)
        End Sub
        
        Public Overloads Sub WhoAmIAsync(ByVal userState As Object)
            ' Creates the callback only once. Every WhoAmIAsync call shares it, and calls are told
            ' apart only by userState.
            If (Me.WhoAmIOperationCompleted Is Nothing) Then
                Me.WhoAmIOperationCompleted = AddressOf Me.OnWhoAmIOperationCompleted
            End If
            Me.InvokeAsync("WhoAmI", New Object(-1) {}, Me.WhoAmIOperationCompleted, userState)
        End Sub
        
        Private Sub OnWhoAmIOperationCompleted(ByVal arg As Object)
            ' WhoAmICompletedEvent is the backing delegate field VB declares for the
            ' WhoAmICompleted event. When no handler is attached, the result, including any error,
            ' is dropped without notice.
            If (Not (Me.WhoAmICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event args receive the whole Results array; Error, Cancelled and
                ' UserState are copied across unchanged from the base arguments.
                RaiseEvent WhoAmICompleted(Me, New WhoAmICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/GET_Automatio"& _ 
            "nProfileNames", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_AutomationProfileNames() As String()
            Dim results() As Object = Me.Invoke("GET_AutomationProfileNames", New Object(-1) {})
            ' The response deserializes as an array of strings. An empty list comes back as
            ' whatever the serializer produced for it.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GET_AutomationProfileNamesAsync()
            Me.GET_AutomationProfileNamesAsync(Nothing)
        End Sub
        
        Public Overloads Sub GET_AutomationProfileNamesAsync(ByVal userState As Object)
            If (Me.GET_AutomationProfileNamesOperationCompleted Is Nothing) Then
                Me.GET_AutomationProfileNamesOperationCompleted = AddressOf Me.OnGET_AutomationProfileNamesOperationCompleted
            End If
            Me.InvokeAsync("GET_AutomationProfileNames", New Object(-1) {}, Me.GET_AutomationProfileNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGET_AutomationProfileNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_AutomationProfileNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_AutomationProfileNamesCompleted(Me, New GET_AutomationProfileNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/GET_Automatio"& _ 
            "nVariables", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_AutomationVariables(ByVal ProfileName As String) As AutomationVariable()
            ' The single argument is sent as the ProfileName element. Its position in the array
            ' must match the method's parameter list, because the serializer maps parameters by
            ' position.
            Dim results() As Object = Me.Invoke("GET_AutomationVariables", New Object() {ProfileName})
            Return CType(results(0),AutomationVariable())
        End Function
        
        Public Overloads Sub GET_AutomationVariablesAsync(ByVal ProfileName As String)
            Me.GET_AutomationVariablesAsync(ProfileName, Nothing)
        End Sub
        
        Public Overloads Sub GET_AutomationVariablesAsync(ByVal ProfileName As String, ByVal userState As Object)
            If (Me.GET_AutomationVariablesOperationCompleted Is Nothing) Then
                Me.GET_AutomationVariablesOperationCompleted = AddressOf Me.OnGET_AutomationVariablesOperationCompleted
            End If
            ' Same argument array as the blocking call, so the synchronous and asynchronous paths
            ' send identical requests.
            Me.InvokeAsync("GET_AutomationVariables", New Object() {ProfileName}, Me.GET_AutomationVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGET_AutomationVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_AutomationVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_AutomationVariablesCompleted(Me, New GET_AutomationVariablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/GET_Regualar"& _ 
            "Expression", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_RegualarExpression(ByVal VariableDataType As VariableDataType) As RegularExpressionInformation
            ' The VariableDataType enum value is serialized by name into the request and the reply
            ' is deserialized into a RegularExpressionInformation object.
            Dim results() As Object = Me.Invoke("GET_RegualarExpression", New Object() {VariableDataType})
            Return CType(results(0),RegularExpressionInformation)
        End Function
        
        Public Overloads Sub GET_RegualarExpressionAsync(ByVal VariableDataType As VariableDataType)
            Me.GET_RegualarExpressionAsync(VariableDataType, Nothing)
        End Sub
        
        Public Overloads Sub GET_RegualarExpressionAsync(ByVal VariableDataType As VariableDataType, ByVal userState As Object)
            If (Me.GET_RegualarExpressionOperationCompleted Is Nothing) Then
                Me.GET_RegualarExpressionOperationCompleted = AddressOf Me.OnGET_RegualarExpressionOperationCompleted
            End If
            ' Each call with a different VariableDataType reuses the one shared callback; a
            ' handler that must tell requests apart should pass a distinct userState.
            Me.InvokeAsync("GET_RegualarExpression", New Object() {VariableDataType}, Me.GET_RegualarExpressionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGET_RegualarExpressionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_RegualarExpressionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_RegualarExpressionCompleted(Me, New GET_RegualarExpressionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/DO_Validate"& _ 
            "Variables", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DO_ValidateVariables(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary)
            ' This operation has no return value, so the results of Invoke are discarded. Failure
            ' is reported only by the exception Invoke throws.
            Me.Invoke("DO_ValidateVariables", New Object() {ProfileName, VariableDictionary})
        End Sub
        
        Public Overloads Sub DO_ValidateVariablesAsync(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary)
            Me.DO_ValidateVariablesAsync(ProfileName, VariableDictionary, Nothing)
        End Sub
        
        Public Overloads Sub DO_ValidateVariablesAsync(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary, ByVal userState As Object)
            If (Me.DO_ValidateVariablesOperationCompleted Is Nothing) Then
                Me.DO_ValidateVariablesOperationCompleted = AddressOf Me.OnDO_ValidateVariablesOperationCompleted
            End If
            Me.InvokeAsync("DO_ValidateVariables", New Object() {ProfileName, VariableDictionary}, Me.DO_ValidateVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnDO_ValidateVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.DO_ValidateVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the plain AsyncCompletedEventArgs is raised, so
                ' handlers learn about failure only from its Error property.
                RaiseEvent DO_ValidateVariablesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/DO_TestValid"& _ 
            "ateVariables", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DO_TestValidateVariables(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary) As Boolean
            ' Sends the same two parameters as DO_ValidateVariables but, unlike it, reads back a
            ' result.
            Dim results() As Object = Me.Invoke("DO_TestValidateVariables", New Object() {ProfileName, VariableDictionary})
            ' The Boolean reply is unboxed from element 0; a missing or non-Boolean value throws
            ' at run time.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DO_TestValidateVariablesAsync(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary)
            Me.DO_TestValidateVariablesAsync(ProfileName, VariableDictionary, Nothing)
        End Sub
        
        Public Overloads Sub DO_TestValidateVariablesAsync(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary, ByVal userState As Object)
            If (Me.DO_TestValidateVariablesOperationCompleted Is Nothing) Then
                Me.DO_TestValidateVariablesOperationCompleted = AddressOf Me.OnDO_TestValidateVariablesOperationCompleted
            End If
            Me.InvokeAsync("DO_TestValidateVariables", New Object() {ProfileName, VariableDictionary}, Me.DO_TestValidateVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnDO_TestValidateVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.DO_TestValidateVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DO_TestValidateVariablesCompleted(Me, New DO_TestValidateVariablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/DO_AbortAuto"& _ 
            "mation", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DO_AbortAutomation()
            ' An empty argument array: the operation takes no account or profile to act on.
            Me.Invoke("DO_AbortAutomation", New Object(-1) {})
        End Sub
        
        Public Overloads Sub DO_AbortAutomationAsync()
            Me.DO_AbortAutomationAsync(Nothing)
        End Sub
        
        Public Overloads Sub DO_AbortAutomationAsync(ByVal userState As Object)
            If (Me.DO_AbortAutomationOperationCompleted Is Nothing) Then
                Me.DO_AbortAutomationOperationCompleted = AddressOf Me.OnDO_AbortAutomationOperationCompleted
            End If
            Me.InvokeAsync("DO_AbortAutomation", New Object(-1) {}, Me.DO_AbortAutomationOperationCompleted, userState)
        End Sub
        
        Private Sub OnDO_AbortAutomationOperationCompleted(ByVal arg As Object)
            If (Not (Me.DO_AbortAutomationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive only the error, cancellation and userState, since the operation
                ' returns nothing.
                RaiseEvent DO_AbortAutomationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/DO_AbortProvi"& _ 
            "sionForAccount", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DO_AbortProvisionForAccount(ByVal AccountName As String)
            ' AccountName is the only element sent; Nothing is passed through to the serializer
            ' unchanged.
            Me.Invoke("DO_AbortProvisionForAccount", New Object() {AccountName})
        End Sub
        
        Public Overloads Sub DO_AbortProvisionForAccountAsync(ByVal AccountName As String)
            Me.DO_AbortProvisionForAccountAsync(AccountName, Nothing)
        End Sub
        
        Public Overloads Sub DO_AbortProvisionForAccountAsync(ByVal AccountName As String, ByVal userState As Object)
            If (Me.DO_AbortProvisionForAccountOperationCompleted Is Nothing) Then
                Me.DO_AbortProvisionForAccountOperationCompleted = AddressOf Me.OnDO_AbortProvisionForAccountOperationCompleted
            End If
            Me.InvokeAsync("DO_AbortProvisionForAccount", New Object() {AccountName}, Me.DO_AbortProvisionForAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnDO_AbortProvisionForAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.DO_AbortProvisionForAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DO_AbortProvisionForAccountCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/DO_Automatio"& _ 
            "n", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DO_Automation(ByVal ProfileName As String, ByVal oVariableDictionaries() As VariableDictionary)
            ' The array of dictionaries is one element of the argument array, not spread into it,
            ' so the request carries two parameters whatever the array's length.
            Me.Invoke("DO_Automation", New Object() {ProfileName, oVariableDictionaries})
        End Sub
        
        Public Overloads Sub DO_AutomationAsync(ByVal ProfileName As String, ByVal oVariableDictionaries() As VariableDictionary)
            Me.DO_AutomationAsync(ProfileName, oVariableDictionaries, Nothing)
        End Sub
        
        Public Overloads Sub DO_AutomationAsync(ByVal ProfileName As String, ByVal oVariableDictionaries() As VariableDictionary, ByVal userState As Object)
            If (Me.DO_AutomationOperationCompleted Is Nothing) Then
                Me.DO_AutomationOperationCompleted = AddressOf Me.OnDO_AutomationOperationCompleted
            End If
            ' Passes the caller's array reference. Changing the array before the request is
            ' serialized could alter what is sent.
            Me.InvokeAsync("DO_Automation", New Object() {ProfileName, oVariableDictionaries}, Me.DO_AutomationOperationCompleted, userState)
        End Sub
        
        Private Sub OnDO_AutomationOperationCompleted(ByVal arg As Object)
            If (Not (Me.DO_AutomationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DO_AutomationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation/GET_Current"& _ 
            "AutomationStatus", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_CurrentAutomationStatus() As AutomationStatus
            ' Takes no arguments and reads the status back from element 0 of the results.
            Dim results() As Object = Me.Invoke("GET_CurrentAutomationStatus", New Object(-1) {})
            ' The reply is converted to AutomationStatus at run time and throws if the reply has
            ' another type.
            Return CType(results(0),AutomationStatus)
        End Function
        
        Public Overloads Sub GET_CurrentAutomationStatusAsync()
            Me.GET_CurrentAutomationStatusAsync(Nothing)
        End Sub
        
        Public Overloads Sub GET_CurrentAutomationStatusAsync(ByVal userState As Object)
            If (Me.GET_CurrentAutomationStatusOperationCompleted Is Nothing) Then
                Me.GET_CurrentAutomationStatusOperationCompleted = AddressOf Me.OnGET_CurrentAutomationStatusOperationCompleted
            End If
            Me.InvokeAsync("GET_CurrentAutomationStatus", New Object(-1) {}, Me.GET_CurrentAutomationStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGET_CurrentAutomationStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_CurrentAutomationStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args expose the deserialized status from Results, as the other
                ' value-returning operations do.
                RaiseEvent GET_CurrentAutomationStatusCompleted(Me, New GET_CurrentAutomationStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only forwards to the base class. userState must be the same object passed to one of the
        ''' Async methods for that call to be matched.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether the credential logic above treats a URL as local. It is True only when
        ''' the host is localhost, compared without regard to case, and the port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty count as not local, so no Uri is built for them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A non-empty relative or malformed URL makes the Uri constructor throw
            ' UriFormatException. That exception escapes from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host is compared as text, so a loopback IP address is not local. A URL without a
            ' port uses the scheme default, such as 80 for http, which is below 1024 and gives
            ' False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
