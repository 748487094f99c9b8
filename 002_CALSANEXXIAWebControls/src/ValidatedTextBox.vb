' Builds a labelled text box with optional help, a required-field check and a regular-expression
' check. Most properties pass straight through to the inner TextBox, Label or HelpPopup.
' RequiredField is kept in ViewState. CreateChildControls reads HelpText, RequiredField,
' ValidationExpression and the focus flag when it builds the children. Those settings must
' therefore be made before the child controls are created. Children are added in a fixed order:
' help, title, non-breaking space, required marker, line break, text box, line break, regex
' validator.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.ComponentModel

<DefaultProperty("Text"), _
    ToolboxData("<{0}:ValidatedTextBox Title='Please enter a value'></{0}:ValidatedTextBox>")> _
Partial Public Class ValidatedTextBox
Inherits XIAControl

Public Sub New()
End Sub

Public Sub New(ByVal Title As String)
    Me.Title = Title
End Sub


    Private oTextBox As New TextBox()
    Private oTitleLabel As New Label()
    Private oRequired As New RequiredFieldValidator()
    Private oRegExpValidator As New RegularExpressionValidator()
    Private oHelpPopup As New HelpPopup()

<DefaultValue(""), Bindable(True), Category("Appearance"), Localizable(True)> _
Public Overrides Property Text() As String
    Get
            Return oTextBox.Text
        End Get
    Set(ByVal Value As String)
            oTextBox.Text = Value
        End Set
End Property

<Category("Appearance"), Localizable(True), Bindable(True), Description("Determines the title to display for the control")> _
    Public Property Title() As String
        Get
            Return oTitleLabel.Text
        End Get
        Set(ByVal Value As String)
            oTitleLabel.Text = Value
        End Set
    End Property

    <Localizable(True), Category("Validation"), Bindable(True), Description("Determines if this is a required field")> _
    Public Property RequiredField() As Boolean
        Get
            ' On the first read with nothing stored, the getter writes True into ViewState. The
            ' default is then saved with the page, and any later read returns the stored value.
            If Me.ViewState("RequiredField") IsNot Nothing Then
                Return CBool(Me.ViewState("RequiredField"))
            Else
                Me.ViewState("RequiredField") = True
                Return True
            End If
        End Get
        Set(ByVal Value As Boolean)
            Me.ViewState("RequiredField") = Value
        End Set
    End Property

    <Localizable(True), Bindable(True), Category("Validation"), Description("Gets / sets the maximum input length for the control")> _
    Public Property MaxLength() As Integer
        Get
            Return oTextBox.MaxLength
        End Get
        Set(ByVal Value As Integer)
            oTextBox.MaxLength = Value
        End Set
    End Property

    <Category("Appearance"), Bindable(True), Localizable(True), Description("Determines the title to display for the control")> _
    Public Property HelpText() As String
        Get
            Return oHelpPopup.HelpMessage
        End Get
        Set(ByVal Value As String)
            oHelpPopup.HelpMessage = Value
        End Set
    End Property

    <Category("Appearance"), Localizable(True), Bindable(True), Description("Determines the type of TextBox to render")> _
    Public Property TextMode() As TextBoxMode
        Get
            Return oTextBox.TextMode
        End Get
        Set(ByVal value As TextBoxMode)
            oTextBox.TextMode = value
        End Set
    End Property

    <Localizable(True), Category("Appearance"), Bindable(True), Description("Returns the Validated TextBox's Inner TextBoxControl's Client ID")> _
    Public ReadOnly Property InnerClientID() As String
        Get
            ' This depends on the inner text box keeping the ID "Text" set in CreateChildControls.
            ' For example, a ClientID of "ctl00_Name" yields "ctl00_Name_Text". Renaming that ID
            ' stops this value from matching the client element.
            Return (Me.ClientID & "_Text")
        End Get
    End Property

    ''' <summary>
    ''' Write-only flag. It is read only in CreateChildControls.
    ''' </summary>
    Private _GetsFocus As Boolean = False

    <Localizable(True), Bindable(True), Description("Determines if this control should have focus"), Category("Appearance")> _
    Public WriteOnly Property GetsFocus() As Boolean
        Set(ByVal value As Boolean)
            _GetsFocus = value
        End Set
    End Property

    Protected Overrides Sub CreateChildControls()

        Me.CssClass = "xiacontrol"
        ' HelpText is tested only when the children are built, so it must be assigned beforehand.
        If HelpText <> "" Then
            Me.Controls.Add(oHelpPopup)
        End If

        oTitleLabel.ID = "TitleLabel"
        Me.Controls.Add(oTitleLabel)

        Me.Controls.Add(New LiteralControl("&nbsp;"))

        ' The ID must be set before the validators below copy it into ControlToValidate. They find
        ' the text box by this ID among their siblings.
        oTextBox.ID = "Text"

        If RequiredField Then
            ' Shown as " * " beside the title when the box is left empty on validation.
            oRequired.Text = " * "
            oRequired.ID = "RequiredValidator"
            oRequired.CssClass = "errortext"
            oRequired.ControlToValidate = oTextBox.ID
            Me.Controls.Add(oRequired)
        End If

        Me.Controls.Add(New LiteralControl("<br />"))
        Me.Controls.Add(oTextBox)
        Me.Controls.Add(New LiteralControl("<br />"))

        ' An empty ValidationExpression adds no regex validator. ValidationError supplies the
        ' message shown when the input does not match.
        If ValidationExpression <> "" Then
            oRegExpValidator.Text = ValidationError
            oRegExpValidator.ID = "RegExpValidator"
            oRegExpValidator.CssClass = "errortext"
            oRegExpValidator.ValidationExpression = ValidationExpression
            oRegExpValidator.ControlToValidate = oTextBox.ID
            Me.Controls.Add(oRegExpValidator)
        End If


        If _GetsFocus Then
            ' Focus is requested while the children are built, and only if GetsFocus was set
            ' earlier.
            oTextBox.Focus()
        End If
    End Sub


    ''' <summary>
    ''' The width applies to the inner text box, not to the outer control.
    ''' </summary>
    Overrides Property Width() As System.Web.UI.WebControls.Unit
        Get
            Return oTextBox.Width
        End Get
        Set(ByVal value As System.Web.UI.WebControls.Unit)
            oTextBox.Width = value
        End Set
    End Property

End Class
