' Declares the two enums and the completion-callback delegates used by an asynchronous SOAP client
' for the automation service. Option Strict Off lets code in this file use implicit narrowing
' conversions and late binding. Each delegate is the signature of a handler invoked when one
' asynchronous call ends. The ones taking plain AsyncCompletedEventArgs report only the error, the
' cancelled flag and the user state; the others receive a dedicated argument type for that call.
' The enums carry XmlType attributes, so XmlSerializer writes and reads them by member name within
' the service's namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace XIAAutomationWS
    
    ''' <summary>
    ''' Serialized by member name, not numeric value, so each name must match the text the service
    ''' sends exactly, including case. Renaming a member, or receiving a value not listed here,
    ''' makes XmlSerializer throw while reading; reordering members changes only their numeric
    ''' values inside this program. A variable of this type that is never assigned holds Text, the
    ''' first member and value 0. The Password member here is distinct from
    ''' VariableDataType.Password even though the names match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Enum VariableType
        
        '''<remarks/>
        Text
        
        '''<remarks/>
        Password
        
        '''<remarks/>
        FixedList
        
        '''<remarks/>
        EditableList
        
        '''<remarks/>
        TrueFalse
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation")>  _
    Public Enum VariableDataType
        
        '''<remarks/>
        FreeInput
        
        '''<remarks/>
        AlphaNumericText
        
        '''<remarks/>
        AlphaText
        
        '''<remarks/>
        Numeric
        
        '''<remarks/>
        EmailAddress
        
        '''<remarks/>
        Custom
        
        '''<remarks/>
        UpperCase
        
        '''<remarks/>
        LowerCase
        
        '''<remarks/>
        Password
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DO_AutomationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DO_AbortAutomationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_CurrentAutomationStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GET_CurrentAutomationStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_AutomationProfileNamesCompletedEventHandler(ByVal sender As Object, ByVal e As GET_AutomationProfileNamesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_AutomationVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As GET_AutomationVariablesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DO_ValidateVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GET_RegualarExpressionCompletedEventHandler(ByVal sender As Object, ByVal e As GET_RegualarExpressionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DO_AbortProvisionForAccountCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DO_TestValidateVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As DO_TestValidateVariablesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub WhoAmICompletedEventHandler(ByVal sender As Object, ByVal e As WhoAmICompletedEventArgs)
End Namespace
