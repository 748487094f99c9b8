' Renders a titled input that works in one of two modes chosen by EnableEdit: a server-side
' drop-down list led by a "[Please Select]" entry, or a free-text box with an image button that
' shows and hides a browser-side list of the same Items. Every child control is built in
' CreateChildControls from properties set beforehand, so Items, DefaultValue, Text, SelectedIndex
' and the validation settings must be in place before the child controls are created. Text is kept
' on the text box in both modes and applied to the drop-down once its entries exist. A
' required-field validator, on by default, and an optional regular-expression validator inherited
' from XIAControl are attached to whichever input the mode uses.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

<ToolboxData("<{0}:XIACombo runat=server></{0}:XIACombo>")> _
<DefaultProperty("Text")> _
Public Class XIACombo
    Inherits XIAControl

    ''' <summary>
    ''' These child controls are created with the instance and wired up later by
    ''' CreateChildControls; in drop-down mode the text box still holds a value set through Text
    ''' until the list exists.
    ''' </summary>
    Dim oTextBox As TextBox = New TextBox()
    Dim oHelpPopup As HelpPopup = New HelpPopup()
    Dim oTitleLabel As Label = New Label()
    Dim oDropDown As Image = New Image()

    ''' <summary>
    ''' Entries for both modes; in drop-down mode each string becomes both the text and the value of
    ''' a list item, placed after the placeholder.
    ''' </summary>
    Dim _Items As Specialized.StringCollection = New Specialized.StringCollection()
    Dim oRequiredField As RequiredFieldValidator = New RequiredFieldValidator()
    Dim oRegExpValidator As RegularExpressionValidator = New RegularExpressionValidator()

    Dim oDropDownList As DropDownList = New DropDownList()

    ''' <summary>
    ''' Compared case-insensitively with item text in drop-down mode, or used as the starting text
    ''' in edit mode; empty means no default.
    ''' </summary>
    Dim _DefaultValue As String = ""

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Only sets the label text; CreateChildControls places the label above the input.
    ''' </summary>
    Public Sub New(ByVal Title As String)
        Me.Title = Title
    End Sub

#Region " Public Interfaces "

    <Bindable(True), Localizable(True), Category("Appearance"), _
 Description("Determines the Help to display for the control")> _
         Property HelpText() As String
        Get
            Return Me.oHelpPopup.HelpMessage
        End Get
        Set(ByVal Value As String)
            Me.oHelpPopup.HelpMessage = Value
        End Set
    End Property

    <Category("Appearance"), Localizable(True), Bindable(True), _
 Description("Determines the default value for the control")> _
    Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As String)
            _DefaultValue = Value
        End Set
    End Property

    <Bindable(True), Category("Appearance"), DefaultValue(""), Localizable(True)> _
    Overrides Property Text() As String
        Get
            ' A drop-down list's Text is its selected value, so with the placeholder selected,
            ' whose value is empty, this returns an empty string.
            If EnableEdit Then
                Return Me.oTextBox.Text
            Else
                Return Me.oDropDownList.Text
            End If
        End Get
        Set(ByVal Value As String)
            ' Storing on the text box in both modes keeps the value until CreateChildControls can
            ' select it; before the list is filled, the immediate selection attempt finds no match
            ' and changes nothing.
            Me.oTextBox.Text = Value
            SelectDropDownValue(Value)
        End Set
    End Property

    <Bindable(True), Category("Appearance"), Localizable(True), _
     Description("Determines the title to display for the control")> _
    Property Title() As String
        Get
            Return Me.oTitleLabel.Text
        End Get
        Set(ByVal Value As String)
            Me.oTitleLabel.Text = Value
        End Set
    End Property

    <Bindable(True), Category("Data"), Localizable(True), DefaultValue("")> _
    ReadOnly Property Items() As Specialized.StringCollection
        Get
            ' Callers add entries to the returned collection; it is read when the child controls
            ' are created.
            Return Me._Items
        End Get
    End Property

    <Bindable(True), Category("Validation"), _
 Localizable(True), Description("Determines if this is a required field")> _
    Property RequiredField() As Boolean
        Get
            ' Defaults to true: the first read with nothing stored writes True into view state and
            ' returns it.
            If Not (ViewState("RequiredField") Is Nothing) Then
                Return CBool(ViewState("RequiredField"))
            End If

            ViewState("RequiredField") = True
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ViewState("RequiredField") = Value
        End Set
    End Property

    <Bindable(True), Category("Validation"), _
         Localizable(True), Description("Determines the maximum length of USER INPUT when operating in ComboMode")> _
        Property MaxLength() As Integer
        Get
            ' Applies only to the text box, so it limits input only when EnableEdit is on.
            Return Me.oTextBox.MaxLength
        End Get
        Set(ByVal Value As Integer)
            Me.oTextBox.MaxLength = Value
        End Set
    End Property

    <Bindable(True), Category("Appearance"), Localizable(True), _
    Description("Determines if the user should be able to type in information")> _
            Property EnableEdit() As Boolean
        Get
            ' A missing view-state entry counts as false, so drop-down mode is the default.
            Return Not (ViewState("EnableEdit") Is Nothing) AndAlso CBool(ViewState("EnableEdit"))
        End Get
        Set(ByVal Value As Boolean)
            ViewState("EnableEdit") = Value
        End Set
    End Property


    <Bindable(True), Category("Appearance")> _
        Property SelectedIndex() As Integer
        Get
            ' Defaults to 0, the placeholder; index 1 is the first string in Items because the
            ' placeholder is inserted ahead of them.
            If Not (ViewState("SelectedIndex") Is Nothing) Then
                Return CInt(ViewState("SelectedIndex"))
            End If
            Return 0
        End Get
        Set(ByVal Value As Integer)
            ViewState("SelectedIndex") = Value
        End Set
    End Property

#End Region

    Private Sub SelectDropDownValue(ByVal Value As String)
        ' Matches on item value; items built from Items have value equal to text, so a value of
        ' "Red" selects the item "Red", and a value with no match leaves the selection unchanged.
        Dim match As ListItem = Me.oDropDownList.Items.FindByValue(Value)
        If Not (match Is Nothing) Then
            Me.oDropDownList.SelectedIndex = Me.oDropDownList.Items.IndexOf(match)
        End If
    End Sub

    Protected Overrides Sub CreateChildControls()

        Me.CssClass = "xiacontrol"

        '----- Create Help if there was any message!
        If Not Me.HelpText = "" Then
            Me.oHelpPopup.ID = "XIAHelpPopup"
            Me.Controls.Add(Me.oHelpPopup)
        End If


        ' ----- Score'n a Label
        oTitleLabel.ID = "TitleLabel"
        oTitleLabel.Style.Item("padding-right") = "5px"
        Me.Controls.Add(Me.oTitleLabel)

        If Not Me.EnableEdit Then

            ' The validator's InitialValue is left empty, which equals the placeholder's value, so
            ' leaving "[Please Select]" selected fails validation.
            If Me.RequiredField Then
                oRequiredField.ID = "RequiredField"
                oRequiredField.CssClass = "errortext"
                ' Refers to the ID assigned to the list below; the two strings must stay equal.
                oRequiredField.ControlToValidate = "XIADropDownList"
                oRequiredField.Text = " * "
                Me.Controls.Add(Me.oRequiredField)
            End If

            Me.Controls.Add(New LiteralControl("<br />"))

            Me.oDropDownList.ID = "XIADropDownList"
            Dim _ListItem As ListItem = New ListItem("[Please Select]", "")
            Me.oDropDownList.Items.Add(_ListItem)

            For Each key As String In Me.Items
                Me.oDropDownList.Items.Add(key)
            Next

            ' The stored index is applied first; DefaultValue and Text below may replace it.
            Me.oDropDownList.SelectedIndex = SelectedIndex

            Me.Controls.Add(Me.oDropDownList)


            Me.Controls.Add(New LiteralControl("<br />"))

            If Not Me.ValidationExpression = "" Then
                Me.oRegExpValidator.ID = "XIAComboRegExpValidator"
                Me.oRegExpValidator.CssClass = "errortext"
                Me.oRegExpValidator.ControlToValidate = "XIADropDownList"
                Me.oRegExpValidator.Text = Me.ValidationError
                Me.oRegExpValidator.ValidationExpression = Me.ValidationExpression
                Me.Controls.Add(Me.oRegExpValidator)
            End If

            ' DefaultValue decides the final selection. An empty DefaultValue keeps the index
            ' set above, and a match replaces it.
            If Me.DefaultValue = "" Then
                oDropDownList.SelectedIndex = SelectedIndex
            Else
                ' The loop does not stop at a match, so if several item texts match, the last one
                ' wins; for example DefaultValue " red " selects an item "RED".
                For Each key As ListItem In Me.oDropDownList.Items
                    If key.Text.ToLower.Trim = Me.DefaultValue.ToLower.Trim Then
                        Me.oDropDownList.SelectedIndex = Me.oDropDownList.Items.IndexOf(key)
                    End If
                Next
            End If

            ' A value set through Text, held on the text box until now, takes precedence.
            If Not Me.oTextBox.Text = "" Then
                ' Unlike the DefaultValue match, this one compares item values exactly, without
                ' trimming or ignoring case.
                SelectDropDownValue(Me.oTextBox.Text)
            End If

        Else
            If Me.RequiredField Then
                oRequiredField.ID = "RequiredField"
                ' Refers to the ID the text box is given below, so both strings must stay equal.
                oRequiredField.ControlToValidate = "XIAComboTextBox"
                oRequiredField.Text = " * "
                Me.Controls.Add(Me.oRequiredField)
            End If

            Me.Controls.Add(New LiteralControl("<br />"))

            Me.oTextBox.ID = "XIAComboTextBox"
            Me.oTextBox.Attributes.Add("autocomplete", "off")
            Me.oTextBox.Width = "200"
            ' A value already set through Text wins over DefaultValue.
            If Me.oTextBox.Text = "" Then
                Me.oTextBox.Text = Me.DefaultValue
            End If
            Me.Controls.Add(Me.oTextBox)

            Me.oDropDown.ID = "XIAComboDropDown"
            Me.oDropDown.CssClass = "xiacombobutton"
            Me.oDropDown.ImageUrl = "~/images/xiacombo/drop.gif"
            Me.Controls.Add(Me.oDropDown)

            Me.Controls.Add(New LiteralControl("<br />"))

            ' The panel holds one label per item and is shown or hidden only in the browser by the
            ' scripts built below.
            Dim xiacomboDiv As Panel = New Panel
            xiacomboDiv.ID = "XIACombo"
            Me.Controls.Add(xiacomboDiv)
            xiacomboDiv.CssClass = "xiacombo"

            ' ClientID is read only after the panel has been added to Controls, so the id in the
            ' script carries this control's naming-container prefix and matches the rendered
            ' element.
            Dim tempString As String = "document.getElementById('" & xiacomboDiv.ClientID & "').style.display='none';"
            ' The hide script is put in front of any existing onclick on the help popup, so
            ' opening help also closes the list.
            Me.oHelpPopup.Attributes.Item("onclick") = tempString & Me.oHelpPopup.Attributes.Item("onclick")

            Me.oTextBox.Attributes.Add("onclick", tempString)
            ' Any display other than an explicit 'block' opens the list, and a second click closes
            ' it again.
            Me.oDropDown.Attributes.Add("onclick", "var comboStyle=document.getElementById('" & xiacomboDiv.ClientID & "').style; " & _
                                        "if (comboStyle.display != 'block') {comboStyle.display='block';} else {comboStyle.display='none';}")

            Dim xiacomboitemIndex As Integer = 0

            ' Each label gets a sequential ID, xiacomboitem0, xiacomboitem1 and so on, keeping IDs
            ' unique inside the panel.
            For Each key As String In _Items
                Dim xiacomboitem As New Label
                xiacomboitem.ID = "xiacomboitem" & xiacomboitemIndex
                xiacomboitem.CssClass = "xiacomboitem"
                xiacomboitem.Attributes.Add("onMouseOver", "this.className='xiacomboitemhover';")
                xiacomboitem.Attributes.Add("onMouseOut", "this.className='xiacomboitem';")
                ' Clicking copies the label's first text node into the text box and hides the
                ' list; the text box was added to Controls above, so its ClientID is already final
                ' here.
                xiacomboitem.Attributes.Add("onClick", "var textBox=document.getElementById('" & Me.oTextBox.ClientID & "'); textBox.value=this.firstChild.data; " & tempString)
                xiacomboitem.ToolTip = key
                xiacomboitem.Text = key

                xiacomboDiv.Controls.Add(xiacomboitem)
                xiacomboitemIndex += 1
            Next

            Me.Controls.Add(New LiteralControl("<br />"))

            If Not Me.ValidationExpression = "" Then
                Me.oRegExpValidator.ID = "XIAComboRegExpValidator"
                ' In this mode the expression checks the typed text rather than a list selection.
                Me.oRegExpValidator.ControlToValidate = "XIAComboTextBox"
                Me.oRegExpValidator.Text = Me.ValidationError
                Me.oRegExpValidator.ValidationExpression = Me.ValidationExpression
                Me.Controls.Add(Me.oRegExpValidator)
            End If


        End If


    End Sub


End Class
