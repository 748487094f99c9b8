' Describes one input variable of an automation. It holds how the value is entered (VariableType)
' and how it is checked (data type, regex, maximum length, required flag), along with defaults,
' list choices and Active Directory search settings. Variables are kept in
' AutomationVariablesCollection, which checks names against VariableNameRegExp when each one is
' inserted.
Imports System.Collections.Specialized


Public Enum VariableType

    Text
    Password
    FixedList
    EditableList
    TrueFalse
    ActiveDirectorySearch

End Enum

Public Enum VariableDataType

    FreeInput
    AlphaNumericText
    AlphaText
    Numeric
    EmailAddress
    Custom
    UpperCase
    LowerCase
    Password 'Note: Actual password data is a Text variable, this is purely for validation purposes only

End Enum

''' <summary>
''' The Serializable attribute lets instances, including their OptionalValues collection, be
''' serialized with the standard .NET formatters.
''' </summary>
<Serializable()> _
Public Class AutomationVariable

    Private _VariableType As VariableType
    Private _VariableName As String
    ''' <summary>
    ''' Starts as an empty string so the collection's case-insensitive display name check can call
    ''' ToLower without a null check.
    ''' </summary>
    Public VariableDisplayName As String = ""
    Public VariableDataType As VariableDataType
    Public HiddenVariable As Boolean
    Private _VariableHelpText As String = ""

    Public ValidationExpression As String = ""
    Public ValidationError As String = ""

    Public DefaultValue As String = ""
    Public DefaultBoolean As Boolean = False

    Public EnforceMaxLength As Boolean = False
    Public MaxLength As Integer = 0

    Public RequiredField As Boolean

    Public ADSearchType As ADSearchType
    Public ADSearchFilter As String = ""
    Public ADSearchProperty As String = ""
    Public ADUseComputerRoot As Boolean = True
    Public ADSearchRoot As String
    Public ADSearchSubtree As Boolean = True

    ''' <summary>
    ''' Created per instance, so no two variables share one list of optional values.
    ''' </summary>
    Public OptionalValues As StringCollection = New StringCollection

    ''' <summary>
    ''' The pattern is anchored at both ends, so the whole name must match. Because of the *, it
    ''' also accepts an empty string, which is why the collection rejects blank names in a separate
    ''' check.
    ''' </summary>
    Shared ReadOnly Property VariableNameRegExp() As String

        Get
            ' RegEx to check that the variable name only contains valid charaters
            ' Currently only alphanumeric characters. [0-9] numbers, [A-Z] uppercase and [a-z] lowercase
            Return "^[A-Za-z0-9]*$"
        End Get

    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' No validation happens here; the name is only checked when the variable is inserted into an
    ''' AutomationVariablesCollection.
    ''' </summary>
    Public Sub New(ByVal VariableName As String)
        Me.VariableName = VariableName

    End Sub

    Public Property VariableName() As String
        Get
            Return _VariableName
        End Get
        Set(ByVal Value As String)
            _VariableName = Value
        End Set
    End Property


    Public Property VariableHelpText() As String
        Get
            Return _VariableHelpText
        End Get
        Set(ByVal Value As String)
            _VariableHelpText = Value

        End Set
    End Property

    Public Property VariableType() As VariableType
        Get
            Return _VariableType
        End Get
        Set(ByVal Value As VariableType)
            _VariableType = Value
        End Set
    End Property

End Class
