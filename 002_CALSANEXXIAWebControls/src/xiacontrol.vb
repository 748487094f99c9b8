' Base class for the XIA composite controls, keeping shared validation settings in view state and
' a Text property that derived controls override.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

<DefaultProperty("Text")> _
<ToolboxData("<{0}:XIAControl runat=server></{0}:XIAControl>")> _
Public Class XIAControl
    Inherits CompositeControl

    ''' <summary>
    ''' The base Text always reads empty and discards writes; XIACombo overrides it.
    ''' </summary>
    Overridable Property Text() As String
        Get
            Return ""
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Shared ReadOnly Property Version() As String
        Get
            ' Reports the version of the assembly containing this code, not that of the calling
            ' application.
            Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property

    <Bindable(True), Category("Validation"), Localizable(True), Description("Determines the RegularExpression to be used to validate the input")> _
         Property ValidationExpression() As String
        Get
            ' Stored under the view-state key "ValidationString"; an empty result makes XIACombo
            ' add no regular-expression validator.
            If Not (ViewState("ValidationString") Is Nothing) Then
                Return CStr(ViewState("ValidationString"))
            End If

            Return ""
        End Get
        Set(ByVal Value As String)
            ViewState("ValidationString") = Value
        End Set
    End Property


    <Bindable(True), Category("Validation"), Localizable(True), Description("Sets the message to display should the Regular Expression Validation fail")> _
            Property ValidationError() As String
        Get
            If Not (ViewState("ValidationError") Is Nothing) Then
                Return CStr(ViewState("ValidationError"))
            End If

            ' Used as the validator's message when none has been set.
            Return "Invalid Input"
        End Get
        Set(ByVal Value As String)
            ViewState("ValidationError") = Value
        End Set
    End Property


End Class
