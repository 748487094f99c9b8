' Defines the data and callback types for a SOAP client of the core service: serializable classes
' for server information, general and trace settings, a configuration wrapper holding both
' settings groups, and a DLL name/version pair, followed by event-argument classes and completion
' delegates for the asynchronous calls. A finished call builds an event-args object from its
' results array, an error and a cancellation flag, then invokes the matching delegate. The handler
' reads Result, which rethrows any failure before casting the first array element to the expected
' type. The SET_ delegates take plain AsyncCompletedEventArgs because those calls return no value.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace xiacorews
    
    ''' <summary>
    ''' Plain data holder read and written by XmlSerializer; each public read/write property maps to
    ''' an element of the same name, and the XmlType namespace must match the one the server uses
    ''' for this type, so renaming a property or changing the namespace changes the XML it expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore")>  _
    Public Class XIAServerInformation
        
        ''' <summary>
        ''' Held as free text and never parsed into a version number, so any comparison with
        ''' MinimumClientVersion is left to callers.
        ''' </summary>
        Private xIAServerVersionField As String
        
        Private serverNameField As String
        
        Private connectedUserField As String
        
        ''' <summary>
        ''' Also plain text; compared as strings, "10.0" sorts before "9.0", so parse both versions
        ''' before comparing them.
        ''' </summary>
        Private minimumClientVersionField As String
        
        ''' <summary>
        ''' Typed as Object, so every element must be type-checked and cast by the reader; the array
        ''' is Nothing until something assigns it.
        ''' </summary>
        Private installedDLLsField() As Object
        
        '''<remarks/>
        Public Property XIAServerVersion() As String
            Get
                Return Me.xIAServerVersionField
            End Get
            Set
                Me.xIAServerVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServerName() As String
            Get
                Return Me.serverNameField
            End Get
            Set
                Me.serverNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConnectedUser() As String
            Get
                Return Me.connectedUserField
            End Get
            Set
                Me.connectedUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MinimumClientVersion() As String
            Get
                Return Me.minimumClientVersionField
            End Get
            Set
                Me.minimumClientVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InstalledDLLs() As Object()
            Get
                ' Returns the stored array itself, so changes a caller makes to its elements show
                ' through this property.
                Return Me.installedDLLsField
            End Get
            Set
                Me.installedDLLsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Description and mail settings of the server; an instance sits under
    ''' XIAServerConfiguration.XIAGeneralSettings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore")>  _
    Public Class XIAGeneralSettings
        
        Private xIADescriptionField As String
        
        Private mailServerField As String
        
        ''' <summary>
        ''' Integer defaults to 0, so an instance whose port was never set reports 0; callers cannot
        ''' tell an unset port from an explicit 0.
        ''' </summary>
        Private mailServerPortField As Integer
        
        Private mailServerFromField As String
        
        '''<remarks/>
        Public Property XIADescription() As String
            Get
                Return Me.xIADescriptionField
            End Get
            Set
                Me.xIADescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MailServer() As String
            Get
                Return Me.mailServerField
            End Get
            Set
                Me.mailServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MailServerPort() As Integer
            Get
                Return Me.mailServerPortField
            End Get
            Set
                Me.mailServerPortField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MailServerFrom() As String
            Get
                Return Me.mailServerFromField
            End Get
            Set
                Me.mailServerFromField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Being its own type, it serializes as a nested element under XIAServerConfiguration's
    ''' XIATraceSettings property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore")>  _
    Public Class XIATraceSettings
        
        ''' <summary>
        ''' Boolean defaults to False, so tracing reads as off until set.
        ''' </summary>
        Private traceEnabledField As Boolean
        
        '''<remarks/>
        Public Property TraceEnabled() As Boolean
            Get
                Return Me.traceEnabledField
            End Get
            Set
                Me.traceEnabledField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Aggregate of the two settings groups; both child references start as Nothing and stay so
    ''' unless assigned, so code reading XIATraceSettings.TraceEnabled or
    ''' XIAGeneralSettings.MailServer must check each child first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore")>  _
    Public Class XIAServerConfiguration
        
        Private xIATraceSettingsField As XIATraceSettings
        
        Private xIAGeneralSettingsField As XIAGeneralSettings
        
        '''<remarks/>
        Public Property XIATraceSettings() As XIATraceSettings
            Get
                Return Me.xIATraceSettingsField
            End Get
            Set
                Me.xIATraceSettingsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property XIAGeneralSettings() As XIAGeneralSettings
            Get
                Return Me.xIAGeneralSettingsField
            End Get
            Set
                Me.xIAGeneralSettingsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Name/version pair for one component; both values are free text with no format enforced here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore")>  _
    Public Class DLLInformation
        
        Private dLLNameField As String
        
        Private dLLVersionField As String
        
        '''<remarks/>
        Public Property DLLName() As String
            Get
                Return Me.dLLNameField
            End Get
            Set
                Me.dLLNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DLLVersion() As String
            Get
                Return Me.dLLVersionField
            End Get
            Set
                Me.dLLVersionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of the asynchronous server-information call to its completion handler;
    ''' the base class holds the error, the cancelled flag and the caller's user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_XIAServerInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values of the call; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these arguments; results may hold nothing
        ''' usable when exception is set or cancelled is True, which is why Result checks first.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference; assigning an array does not copy it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XIAServerInformation
            Get
                ' Throws before the cast when the call failed or was cancelled: a
                ' TargetInvocationException wrapping Error when Error is set, otherwise
                ' InvalidOperationException when Cancelled is True, so handlers should check Error
                ' and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 holds another type; a Nothing
                ' element passes through as Nothing.
                Return CType(Me.results(0),XIAServerInformation)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same completion pattern as the server-information arguments, but Result is the whole
    ''' XIAServerConfiguration graph, whose child settings may still be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_XIAServerConfigurationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As XIAServerConfiguration
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),XIAServerConfiguration)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result here is a plain string rather than an object graph, so any structure inside it must
    ''' be parsed by the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_XIAAutomationConfigurationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, not an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean-result variant of the same completion pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GET_ISXIAAdminCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Converting a Nothing element to Boolean gives False rather than throwing, so a
                ' missing value reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_XIAServerInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GET_XIAServerInformationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_XIAServerConfigurationCompletedEventHandler(ByVal sender As Object, ByVal e As GET_XIAServerConfigurationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SET_XIAServerConfigurationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_XIAAutomationConfigurationCompletedEventHandler(ByVal sender As Object, ByVal e As GET_XIAAutomationConfigurationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SET_XIAAutomationConfigurationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_ISXIAAdminCompletedEventHandler(ByVal sender As Object, ByVal e As GET_ISXIAAdminCompletedEventArgs)
End Namespace
