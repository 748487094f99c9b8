' Client-side types for two SOAP web services: plain data classes that XmlSerializer maps to and
' from the automation service's XML, completion-argument classes that unpack asynchronous results,
' and a SoapHttpClientProtocol proxy for the core service. Each proxy operation passes its
' operation name and an argument array to Invoke or InvokeAsync. The synchronous form returns
' element 0 of the reply array, cast to the declared type. The asynchronous form routes completion
' through a lazily cached callback, which wraps the InvokeCompletedEventArgs and raises the
' matching public event. The proxy also records whether the caller set UseDefaultCredentials
' explicitly, so that moving Url away from a localhost endpoint can switch default credentials
' off.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace XIAAutomationWS

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class AutomationVariable

        ''' <summary>
        ''' Backing store for the public property of the same name. XmlSerializer reads and writes
        ''' the public read/write properties, not these fields, so each property name is also the
        ''' XML element name expected from the service and must not be renamed alone.
        ''' </summary>
        Private variableDisplayNameField As String

        ''' <summary>
        ''' Enum value that is left at the enum's zero value when the reply carries no matching
        ''' element.
        ''' </summary>
        Private variableDataTypeField As VariableDataType

        ''' <summary>
        ''' Like the other Boolean fields here, this stays False when its element is absent from the
        ''' XML.
        ''' </summary>
        Private hiddenVariableField As Boolean

        ''' <summary>
        ''' Held only as text, paired with the error message below; nothing in this class checks any
        ''' value against it.
        ''' </summary>
        Private validationExpressionField As String

        Private validationErrorField As String

        Private defaultValueField As String

        Private defaultBooleanField As Boolean

        ''' <summary>
        ''' The flag and the MaxLength field below are independent; this class does not tie one to
        ''' the other, and MaxLength stays 0 unless the reply sets it.
        ''' </summary>
        Private enforceMaxLengthField As Boolean

        Private maxLengthField As Integer

        ''' <summary>
        ''' Stored as received; nothing here enforces that a value is supplied.
        ''' </summary>
        Private requiredFieldField As Boolean

        ''' <summary>
        ''' The array may be Nothing when the reply has no element for it, so callers should test
        ''' for Nothing before looping over it.
        ''' </summary>
        Private optionalValuesField() As String

        Private variableNameField As String

        Private variableHelpTextField As String

        ''' <summary>
        ''' Second enum on the class, separate from the data-type enum above; like it, this defaults
        ''' to the zero value.
        ''' </summary>
        Private variableTypeField As VariableType

        '''<remarks/>
        Public Property VariableDisplayName() As String
            Get
                Return Me.variableDisplayNameField
            End Get
            Set
                Me.variableDisplayNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VariableDataType() As VariableDataType
            Get
                Return Me.variableDataTypeField
            End Get
            Set
                Me.variableDataTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property HiddenVariable() As Boolean
            Get
                Return Me.hiddenVariableField
            End Get
            Set
                Me.hiddenVariableField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ValidationExpression() As String
            Get
                Return Me.validationExpressionField
            End Get
            Set
                Me.validationExpressionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ValidationError() As String
            Get
                Return Me.validationErrorField
            End Get
            Set
                Me.validationErrorField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DefaultValue() As String
            Get
                Return Me.defaultValueField
            End Get
            Set
                Me.defaultValueField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DefaultBoolean() As Boolean
            Get
                Return Me.defaultBooleanField
            End Get
            Set
                Me.defaultBooleanField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EnforceMaxLength() As Boolean
            Get
                Return Me.enforceMaxLengthField
            End Get
            Set
                Me.enforceMaxLengthField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MaxLength() As Integer
            Get
                Return Me.maxLengthField
            End Get
            Set
                Me.maxLengthField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RequiredField() As Boolean
            Get
                Return Me.requiredFieldField
            End Get
            Set
                Me.requiredFieldField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OptionalValues() As String()
            Get
                Return Me.optionalValuesField
            End Get
            Set
                ' The setter keeps the caller's array reference itself, so later changes to that
                ' array's elements show through this property.
                Me.optionalValuesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VariableName() As String
            Get
                Return Me.variableNameField
            End Get
            Set
                Me.variableNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VariableHelpText() As String
            Get
                Return Me.variableHelpTextField
            End Get
            Set
                Me.variableHelpTextField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VariableType() As VariableType
            Get
                Return Me.variableTypeField
            End Get
            Set
                Me.variableTypeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class AutomationStatus

        ''' <summary>
        ''' Backing fields for a status snapshot returned by the current-status operation; the
        ''' values are only as fresh as the last call that filled them.
        ''' </summary>
        Private accountNameField As String

        Private profileNameField As String

        Private singleTaskCompleteSuccessNotesField As String

        Private singleTaskCompleteFailureNotesField As String

        Private serviceAccountField As String

        Private currentStatusField As String

        ''' <summary>
        ''' The three flags that follow default to False and are set only from the service reply;
        ''' this class never derives one from another.
        ''' </summary>
        Private actionsCompleteField As Boolean

        Private abortField As Boolean

        Private userNotifyRequiredField As Boolean

        ''' <summary>
        ''' The four counters below are plain integers with no rule tying them together here; for
        ''' example, a reply of total 5, complete 3, success 2 and fail 1 is stored exactly as sent,
        ''' and the client must do any arithmetic, such as pending = 5 - 3 = 2.
        ''' </summary>
        Private tasksTotalField As Integer

        Private tasksCompleteField As Integer

        Private tasksSuccessField As Integer

        Private tasksFailField As Integer

        '''<remarks/>
        Public Property AccountName() As String
            Get
                Return Me.accountNameField
            End Get
            Set
                Me.accountNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ProfileName() As String
            Get
                Return Me.profileNameField
            End Get
            Set
                Me.profileNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SingleTaskCompleteSuccessNotes() As String
            Get
                Return Me.singleTaskCompleteSuccessNotesField
            End Get
            Set
                Me.singleTaskCompleteSuccessNotesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SingleTaskCompleteFailureNotes() As String
            Get
                Return Me.singleTaskCompleteFailureNotesField
            End Get
            Set
                Me.singleTaskCompleteFailureNotesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ServiceAccount() As String
            Get
                Return Me.serviceAccountField
            End Get
            Set
                Me.serviceAccountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CurrentStatus() As String
            Get
                Return Me.currentStatusField
            End Get
            Set
                Me.currentStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ActionsComplete() As Boolean
            Get
                Return Me.actionsCompleteField
            End Get
            Set
                Me.actionsCompleteField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Abort() As Boolean
            Get
                Return Me.abortField
            End Get
            Set
                Me.abortField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserNotifyRequired() As Boolean
            Get
                Return Me.userNotifyRequiredField
            End Get
            Set
                Me.userNotifyRequiredField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TasksTotal() As Integer
            Get
                Return Me.tasksTotalField
            End Get
            Set
                Me.tasksTotalField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TasksComplete() As Integer
            Get
                Return Me.tasksCompleteField
            End Get
            Set
                Me.tasksCompleteField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TasksSuccess() As Integer
            Get
                Return Me.tasksSuccessField
            End Get
            Set
                Me.tasksSuccessField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TasksFail() As Integer
            Get
                Return Me.tasksFailField
            End Get
            Set
                Me.tasksFailField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class VariableDictionaryEntry

        ''' <summary>
        ''' A single name and value pair, both strings; any typed value has to be converted to text
        ''' before it is sent.
        ''' </summary>
        Private variableNameField As String

        Private variableValueField As String

        '''<remarks/>
        Public Property VariableName() As String
            Get
                Return Me.variableNameField
            End Get
            Set
                Me.variableNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VariableValue() As String
            Get
                Return Me.variableValueField
            End Get
            Set
                Me.variableValueField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class VariableDictionary

        ''' <summary>
        ''' The entries stay in array order with no lookup or uniqueness check, so two entries with
        ''' the same name are both kept and a search must decide which one wins.
        ''' </summary>
        Private variablesField() As VariableDictionaryEntry

        '''<remarks/>
        Public Property Variables() As VariableDictionaryEntry()
            Get
                Return Me.variablesField
            End Get
            Set
                ' Assigning replaces the whole array reference; entries cannot be added one by one
                ' through this property.
                Me.variablesField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Class RegularExpressionInformation

        ''' <summary>
        ''' Same two-field shape as the validation pair on AutomationVariable, returned on its own
        ''' by the regular-expression query.
        ''' </summary>
        Private validationExpressionField As String

        Private validationErrorField As String

        '''<remarks/>
        Public Property ValidationExpression() As String
            Get
                Return Me.validationExpressionField
            End Get
            Set
                Me.validationExpressionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ValidationError() As String
            Get
                Return Me.validationErrorField
            End Get
            Set
                Me.validationErrorField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WhoAmICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Object array taken from InvokeCompletedEventArgs.Results; element 0 holds the
        ''' operation's return value.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly (the proxy's completion handler) builds these;
        ''' exception, cancelled and userState go straight to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws instead of returning when the call failed or was cancelled: a stored
                ' exception is rethrown wrapped in a TargetInvocationException, and cancellation
                ' raises InvalidOperationException. Reading Result in those cases therefore never
                ' reaches the cast below.
                Me.RaiseExceptionIfNecessary
                ' Casts the first reply element to String; the reply may legitimately carry
                ' Nothing here.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_AutomationProfileNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores the reply array for the string-array result read below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Throws first on error or cancellation, as in the other completion classes, so a
                ' failed call never yields a misleading empty list.
                Me.RaiseExceptionIfNecessary
                ' The cast yields the array the serializer built, or Nothing when the reply has no
                ' elements.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_AutomationVariablesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores the reply array whose first element is the array of variable definitions.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As AutomationVariable()
            Get
                ' Rethrows the call's error or reports cancellation before any cast is tried.
                Me.RaiseExceptionIfNecessary
                ' Each element is an AutomationVariable filled by XmlSerializer, with any missing
                ' element left at its default as described on that class.
                Return CType(Me.results(0),AutomationVariable())
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_RegualarExpressionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores the reply for the single regular-expression information object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As RegularExpressionInformation
            Get
                ' Checks for failure first, because a failed call leaves Results without a usable
                ' element 0.
                Me.RaiseExceptionIfNecessary
                ' Returns one object, not an array; it may be Nothing if the service returned
                ' none.
                Return CType(Me.results(0),RegularExpressionInformation)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DO_TestValidateVariablesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores the reply array whose first element is the validation outcome.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The check matters more here than elsewhere, because without it a failed call
                ' could read as a plain False from the Boolean conversion below.
                Me.RaiseExceptionIfNecessary
                ' CType converts the boxed reply value to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_CurrentAutomationStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores the reply for the status snapshot.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As AutomationStatus
            Get
                ' Throws on error or cancellation before the status object is returned.
                Me.RaiseExceptionIfNecessary
                ' Returns the status object the serializer built, with unset counters at 0 and
                ' unset flags at False.
                Return CType(Me.results(0),AutomationStatus)
            End Get
        End Property
    End Class

End Namespace

Namespace xiacorews

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="XIA CORESoap", [Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DLLInformation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class XIACORE
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One cached SendOrPostCallback per asynchronous operation, created the first time that
        ''' operation's Async method runs and reused afterwards, so repeated calls do not allocate
        ''' new delegates.
        ''' </summary>
        Private GET_XIAServerInformationOperationCompleted As System.Threading.SendOrPostCallback

        Private GET_XIAServerConfigurationOperationCompleted As System.Threading.SendOrPostCallback

        Private SET_XIAServerConfigurationOperationCompleted As System.Threading.SendOrPostCallback

        Private GET_XIAAutomationConfigurationOperationCompleted As System.Threading.SendOrPostCallback

        Private SET_XIAAutomationConfigurationOperationCompleted As System.Threading.SendOrPostCallback

        Private GET_ISXIAAdminOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once the caller has chosen credentials, either through the UseDefaultCredentials
        ''' property below or, in the constructor, because the configured URL is not a localhost
        ''' endpoint; the Url setter reads it to decide whether it may change credentials itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        '''<remarks/>
        Public Sub New()
            ' Builds the base protocol before anything else, because the next step assigns Url
            ' through this class's own Url property.
            MyBase.New
            ' The endpoint comes from the application settings, so pointing the client at another
            ' server needs no code change.
            Me.Url = Global.ClientTools.My.MySettings.Default.ClientTools_xiacore_xiacore
            ' For a localhost URL on a port of 1024 or above, default credentials are turned on
            ' through MyBase-free assignment to the shadowed property, and the flag is then reset
            ' to False so the choice still counts as automatic.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This reset must follow the assignment above, because setting
                ' UseDefaultCredentials through this class always marks the flag True.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint, credentials are treated as already decided, so later Url
                ' changes leave them alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base Url so that moving from a local test endpoint to a remote one can drop
        ''' automatically enabled default credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the caller never set
                ' credentials, and the new URL is not local. For example, a change from a
                ' localhost URL on port 8080 to a remote host turns default credentials off, but a
                ' change between two local ports does not. The current URL is checked before it is
                ' overwritten below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Goes through MyBase so that the explicit-choice flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so that any assignment by the caller is recorded as an
        ''' explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The flag is set after the value, and from then on Url changes never alter
                ' credentials.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        '''<remarks/>
        Public Event GET_XIAServerInformationCompleted As GET_XIAServerInformationCompletedEventHandler

        '''<remarks/>
        Public Event GET_XIAServerConfigurationCompleted As GET_XIAServerConfigurationCompletedEventHandler

        '''<remarks/>
        Public Event SET_XIAServerConfigurationCompleted As SET_XIAServerConfigurationCompletedEventHandler

        '''<remarks/>
        Public Event GET_XIAAutomationConfigurationCompleted As GET_XIAAutomationConfigurationCompletedEventHandler

        '''<remarks/>
        Public Event SET_XIAAutomationConfigurationCompleted As SET_XIAAutomationConfigurationCompletedEventHandler

        '''<remarks/>
        Public Event GET_ISXIAAdminCompleted As GET_ISXIAAdminCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/GET_XIAServerInformation", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_XIAServerInformation() As XIAServerInformation
            ' New Object(-1) {} is a zero-length array, meaning the operation takes no arguments;
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport error.
            Dim results() As Object = Me.Invoke("GET_XIAServerInformation", New Object(-1) {})
            ' The reply array holds the return value in element 0, cast to the declared type.
            Return CType(results(0),XIAServerInformation)
        End Function

        '''<remarks/>
        Public Overloads Sub GET_XIAServerInformationAsync()
            ' Convenience overload that passes Nothing as userState, so such calls cannot be told
            ' apart in the completion event or cancelled one by one.
            Me.GET_XIAServerInformationAsync(Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub GET_XIAServerInformationAsync(ByVal userState As Object)
            ' The callback is created once and then reused for every later asynchronous call of
            ' this operation.
            If (Me.GET_XIAServerInformationOperationCompleted Is Nothing) Then
                Me.GET_XIAServerInformationOperationCompleted = AddressOf Me.OnGET_XIAServerInformationOperationCompleted
            End If
            ' Returns at once; the cached callback runs when the reply arrives or the call fails.
            Me.InvokeAsync("GET_XIAServerInformation", New Object(-1) {}, Me.GET_XIAServerInformationOperationCompleted, userState)
        End Sub

        Private Sub OnGET_XIAServerInformationOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden delegate field for the event: with no subscribers, nothing is
            ' raised and the result is dropped.
            If (Not (Me.GET_XIAServerInformationCompletedEvent) Is Nothing) Then
                ' The protocol always passes InvokeCompletedEventArgs to this callback, which
                ' carries the results, error, cancellation flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed through unread; any error surfaces only when a handler reads
                ' Result on the event arguments.
                RaiseEvent GET_XIAServerInformationCompleted(Me, New GET_XIAServerInformationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/GET_XIAServerConfiguration", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_XIAServerConfiguration() As XIAServerConfiguration
            ' Zero arguments; blocks until the reply comes and returns element 0 cast to the
            ' configuration type.
            Dim results() As Object = Me.Invoke("GET_XIAServerConfiguration", New Object(-1) {})
            Return CType(results(0),XIAServerConfiguration)
        End Function

        '''<remarks/>
        Public Overloads Sub GET_XIAServerConfigurationAsync()
            ' Delegates with a Nothing userState, as with the other parameterless overloads.
            Me.GET_XIAServerConfigurationAsync(Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub GET_XIAServerConfigurationAsync(ByVal userState As Object)
            ' Lazily caches this operation's completion callback.
            If (Me.GET_XIAServerConfigurationOperationCompleted Is Nothing) Then
                Me.GET_XIAServerConfigurationOperationCompleted = AddressOf Me.OnGET_XIAServerConfigurationOperationCompleted
            End If
            Me.InvokeAsync("GET_XIAServerConfiguration", New Object(-1) {}, Me.GET_XIAServerConfigurationOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises the completion event only when at least one handler is attached.
        ''' </summary>
        Private Sub OnGET_XIAServerConfigurationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_XIAServerConfigurationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_XIAServerConfigurationCompleted(Me, New GET_XIAServerConfigurationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/SET_XIAServerConfiguration", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SET_XIAServerConfiguration(ByVal oXIAServerConfiguration As XIAServerConfiguration)
            ' The configuration object is the only argument, serialized under the parameter name;
            ' the call has no return value.
            Me.Invoke("SET_XIAServerConfiguration", New Object() {oXIAServerConfiguration})
        End Sub

        '''<remarks/>
        Public Overloads Sub SET_XIAServerConfigurationAsync(ByVal oXIAServerConfiguration As XIAServerConfiguration)
            ' Passes Nothing as userState for the caller.
            Me.SET_XIAServerConfigurationAsync(oXIAServerConfiguration, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SET_XIAServerConfigurationAsync(ByVal oXIAServerConfiguration As XIAServerConfiguration, ByVal userState As Object)
            If (Me.SET_XIAServerConfigurationOperationCompleted Is Nothing) Then
                Me.SET_XIAServerConfigurationOperationCompleted = AddressOf Me.OnSET_XIAServerConfigurationOperationCompleted
            End If
            ' The argument array carries the configuration object in the same position as the
            ' synchronous call.
            Me.InvokeAsync("SET_XIAServerConfiguration", New Object() {oXIAServerConfiguration}, Me.SET_XIAServerConfigurationOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The operation returns nothing, so the event below is raised with plain
        ''' AsyncCompletedEventArgs and exposes no Result.
        ''' </summary>
        Private Sub OnSET_XIAServerConfigurationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SET_XIAServerConfigurationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers must check Error and Cancelled themselves to learn whether the update
                ' succeeded.
                RaiseEvent SET_XIAServerConfigurationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/GET_XIAAutomationConfiguration", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_XIAAutomationConfiguration() As String
            ' The automation configuration travels as a single string rather than as a typed
            ' object.
            Dim results() As Object = Me.Invoke("GET_XIAAutomationConfiguration", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        '''<remarks/>
        Public Overloads Sub GET_XIAAutomationConfigurationAsync()
            ' Nothing as userState, as with the other convenience overloads.
            Me.GET_XIAAutomationConfigurationAsync(Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub GET_XIAAutomationConfigurationAsync(ByVal userState As Object)
            ' Lazily caches the completion callback for the automation-configuration query.
            If (Me.GET_XIAAutomationConfigurationOperationCompleted Is Nothing) Then
                Me.GET_XIAAutomationConfigurationOperationCompleted = AddressOf Me.OnGET_XIAAutomationConfigurationOperationCompleted
            End If
            Me.InvokeAsync("GET_XIAAutomationConfiguration", New Object(-1) {}, Me.GET_XIAAutomationConfigurationOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Skipped entirely when no handler is subscribed.
        ''' </summary>
        Private Sub OnGET_XIAAutomationConfigurationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_XIAAutomationConfigurationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_XIAAutomationConfigurationCompleted(Me, New GET_XIAAutomationConfigurationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/SET_XIAAutomationConfiguration", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SET_XIAAutomationConfiguration(ByVal ConfigurationXML As String)
            ' The XML text is sent as one string argument; nothing here checks that it is well
            ' formed before the call.
            Me.Invoke("SET_XIAAutomationConfiguration", New Object() {ConfigurationXML})
        End Sub

        '''<remarks/>
        Public Overloads Sub SET_XIAAutomationConfigurationAsync(ByVal ConfigurationXML As String)
            ' Passes Nothing as userState for the caller.
            Me.SET_XIAAutomationConfigurationAsync(ConfigurationXML, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SET_XIAAutomationConfigurationAsync(ByVal ConfigurationXML As String, ByVal userState As Object)
            ' Lazily caches the completion callback for the automation-configuration update.
            If (Me.SET_XIAAutomationConfigurationOperationCompleted Is Nothing) Then
                Me.SET_XIAAutomationConfigurationOperationCompleted = AddressOf Me.OnSET_XIAAutomationConfigurationOperationCompleted
            End If
            Me.InvokeAsync("SET_XIAAutomationConfiguration", New Object() {ConfigurationXML}, Me.SET_XIAAutomationConfigurationOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raised with plain AsyncCompletedEventArgs because the update returns no value.
        ''' </summary>
        Private Sub OnSET_XIAAutomationConfigurationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SET_XIAAutomationConfigurationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SET_XIAAutomationConfigurationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.calsanex-solutions.co.uk/xia/namespace/xiacore/GET_ISXIAAdmin", RequestNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", ResponseNamespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GET_ISXIAAdmin() As Boolean
            ' Zero arguments; the Boolean reply is unboxed from element 0.
            Dim results() As Object = Me.Invoke("GET_ISXIAAdmin", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function

        '''<remarks/>
        Public Overloads Sub GET_ISXIAAdminAsync()
            ' Passes Nothing as userState for the caller.
            Me.GET_ISXIAAdminAsync(Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub GET_ISXIAAdminAsync(ByVal userState As Object)
            ' Lazily caches the completion callback for the Boolean query.
            If (Me.GET_ISXIAAdminOperationCompleted Is Nothing) Then
                Me.GET_ISXIAAdminOperationCompleted = AddressOf Me.OnGET_ISXIAAdminOperationCompleted
            End If
            Me.InvokeAsync("GET_ISXIAAdmin", New Object(-1) {}, Me.GET_ISXIAAdminOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Wraps the reply so that a handler reads the Boolean through Result, which throws if the
        ''' call failed.
        ''' </summary>
        Private Sub OnGET_ISXIAAdminOperationCompleted(ByVal arg As Object)
            If (Not (Me.GET_ISXIAAdminCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GET_ISXIAAdminCompleted(Me, New GET_ISXIAAdminCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels pending asynchronous calls started with this same userState object, so a
            ' call can only be cancelled one by one if it was given its own userState.
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Decides whether a URL points at a localhost endpoint on a port of 1024 or above; the
        ''' constructor and the Url setter both depend on it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed string, and that
            ' exception reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
