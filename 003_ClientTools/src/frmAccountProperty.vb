' A modal dialog that edits one named property of an account configuration. ShowDialog stores the
' tag, display name and incoming value, then fills the Boolean combo. It then calls SetupProperty
' to pick the editor style and help text for that tag before the form is shown. The user chooses
' to set, leave unset or clear the value with three radio buttons, and SetHelp adds a sentence
' explaining that choice. btnOK_Click turns the choice into a string, using the markers "<NOT
' SET>" and "<CLEAR>", checks it, writes it to the matching member of the AccountConfiguration,
' and closes the form only when that succeeds.
Imports CALSANEX.XIA.Automation
Public Class frmAccountProperty
    ''' <summary>
    ''' These fields carry the state of a single edit. PropertyTag selects the case in both
    ''' SetupProperty and btnOK_Click. PropertyValue starts as the caller's value and is replaced
    ''' with the final string in btnOK_Click. PropertyHelp is kept so SetHelp can rebuild the
    ''' description each time the option changes.
    ''' </summary>
    Public PropertyTag, PropertyDisplay, PropertyValue, PropertyHelp As String
    ''' <summary>
    ''' SetupProperty sets this field, and btnOK_Click reads it to decide which control the value
    ''' comes from. If SetupProperty never runs, the field keeps the enum's default member, Date.
    ''' </summary>
    Public PropertyDataType As DataType
    ''' <summary>
    ''' The configuration whose General, Address, Account, Profile, Telephone, Organisation,
    ''' RemoteControl or TerminalServicesProfile section receives the accepted value in btnOK_Click.
    ''' </summary>
    Public oAccountConfiguration As AccountConfiguration

    Private Structure PropertySetup
        Public PropertyTag As String
        Public PropertyHelp As String
        Public DataType As DataType
    End Structure

    ''' <summary>
    ''' SetupProperty handles Date, DateTime, TextBox, TextBoxMandatory, TextArea and Boolean; any
    ''' other member reaches its Case Else and throws. btnOK_Click reads values for Boolean,
    ''' TextBoxMandatory, Date, TextBox and TextArea.
    ''' </summary>
    Public Enum DataType
        [Date]
        [Time]
        [DateTime]
        TextBox
        TextBoxMandatory
        TextArea
        [Integer]
        [Boolean]
        VariableBoolean
    End Enum

    ''' <summary>
    ''' This overload hides the form's parameterless ShowDialog. It stores its arguments in fields
    ''' first, because SetupProperty reads PropertyValue and PropertyDisplay from those fields
    ''' rather than from parameters.
    ''' </summary>
    Public Overloads Sub ShowDialog( _
    ByVal PropertyTag As String, _
    ByVal PropertyDisplay As String, _
    ByRef PropertyValue As String, _
    ByVal oAccountConfiguration As AccountConfiguration _
    )
        Try
            Me.oAccountConfiguration = oAccountConfiguration
            Me.PropertyTag = PropertyTag
            Me.PropertyValue = PropertyValue
            Me.PropertyDisplay = PropertyDisplay
            ' Set is the default choice. The next two lines tick the matching option only when the
            ' incoming value is exactly one of the markers; for example, "<CLEAR>" ticks
            ' radClearValue, while any ordinary value leaves Set chosen.
            Me.radSetValue.Checked = True
            Me.radDoNotSetValue.Checked = (PropertyValue = "<NOT SET>")
            Me.radClearValue.Checked = (PropertyValue = "<CLEAR>")
            Me.Text = PropertyDisplay & " Properties"
            Me.txtPropertyValue.Title = PropertyDisplay

            ' The combo lists "True", "False", and then each TrueFalse automation variable of the
            ' current profile wrapped in brackets. For example, a variable named IsStaff appears
            ' as "[IsStaff]", so a Boolean property can be bound to a variable instead of a
            ' literal.
            Me.cboBooleanValue.Items.Add("True")
            Me.cboBooleanValue.Items.Add("False")
            For Each oVar As AutomationVariable In CurrentProfile.AutomationVariables
                If oVar.VariableType = VariableType.TrueFalse Then
                    Me.cboBooleanValue.Items.Add("[" & oVar.VariableName & "]")
                End If
            Next
            ' Index 0 ("True") is the default. SetupProperty replaces it when the incoming value
            ' matches another item.
            Me.cboBooleanValue.SelectedIndex = 0

            ' The tag selects the help text and editor type. A tag not listed here skips
            ' SetupProperty entirely, so the editor keeps its designer layout and btnOK_Click
            ' later rejects the tag in its own Case Else.
            Select Case PropertyTag
                Case "LDAPPath"
                    SetupProperty("Enter the LDAP Path in which the Account will be created. This should start with the prefix LDAP:// and should be in canonical format for example LDAP://domain.int/users/staff.", DataType.TextBoxMandatory)
                Case "FirstName"
                    SetupProperty("Enter the user's First Name that will appear in Active Directory", DataType.TextBox)
                Case "Initials"
                    SetupProperty("Enter the user's Initials that will appear in Active Directory. The user's initials must be no more than 6 characters long.", DataType.TextBox)
                Case "Surname"
                    SetupProperty("Enter the user's Surname that will appear in Active Directory", DataType.TextBox)
                Case "DisplayName"
                    SetupProperty("Enter the user's Display Name as you wish it to appear in Active Directory", DataType.TextBox)
                Case "Description"
                    SetupProperty("Enter a description of the User Account", DataType.TextBox)
                Case "Office"
                    SetupProperty("Enter the user's Office", DataType.TextBox)
                Case "TelephoneNumber"
                    SetupProperty("Enter the user's Telephone Number", DataType.TextBox)
                Case "EMail"
                    SetupProperty("Enter the user's EMail Address", DataType.TextBox)
                Case "WebPage"
                    SetupProperty("Enter the user's Web Page URL", DataType.TextBox)
                Case "Street"
                    SetupProperty("Enter the user's Street Address", DataType.TextArea)
                Case "POBox"
                    SetupProperty("Enter the user's PO BOX", DataType.TextBox)
                Case "City"
                    SetupProperty("Enter the user's City", DataType.TextBox)
                Case "StateProvince"
                    SetupProperty("Enter the user's State or Province", DataType.TextBox)
                Case "ZIPPostCode"
                    SetupProperty("Enter the user's ZIP / Post Code", DataType.TextBox)
                Case "CountryRegion"
                    SetupProperty("Enter the user's Country, this must be in the standard 2 digit country code format.", DataType.TextBox)
                Case "LogonName"
                    SetupProperty("Enter the user's Logon Name. This is used for down level clients.", DataType.TextBoxMandatory)
                Case "UPNLogonName"
                    SetupProperty("Enter the user's UPN Logon Name. This is used by Windows 2000 and newer clients and should be in the format of UserName@DNSDomainName - for example user@demonstration-company.int - if this field is left blank XIA Server will automatically configure this field for you.", DataType.TextBox)
                Case "Password"
                    SetupProperty("Enter the user's Password", DataType.TextBox)
                Case "MustChangePassword"
                    SetupProperty("Determines if the user should be forced to change their password at their next logon", DataType.Boolean)
                Case "CannotChangePassword"
                    SetupProperty("Determines if the user will be prevented from changing their password", DataType.Boolean)
                Case "PasswordNeverExpires"
                    SetupProperty("Determines if the user's password will never expire", DataType.Boolean)
                Case "AccountDisabled"
                    SetupProperty("Determines if the user's account will be created in a disabled state. An Administrator will have to enable the account before the user can logon", DataType.Boolean)
                Case "AccountExpiryDate"
                    SetupProperty("Sets a date at which the user's account will expire preventing the user from logging on", DataType.Date)
                Case "ProfilePath"
                    SetupProperty("Set the Profile path for this user account", DataType.TextBox)
                Case "LoginScript"
                    SetupProperty("Set the Login Script for this user account", DataType.TextBox)
                Case "HomeFolderPath"
                    SetupProperty("Set the Home Folder Path for this user account. This property only applies if the ""Connect Drive Letter"" Property is NOT set.", DataType.TextBox)
                Case "ConnectDriveLetter"
                    SetupProperty("Configures a Drive letter to use for this user account - this requires the ""Connect Drive To"" Property to be set. This overrides the ""Home Folder Path"" Property. This should be in the format driveletter: - for example H:", DataType.TextBox)
                Case "ConnectDriveTo"
                    SetupProperty("Configure the path to connect the specified drive letter to. This only applies if the ""Connect Drive Letter"" Property is configured", DataType.TextBox)
                Case "Home"
                    SetupProperty("Configure the user's home telephone number", DataType.TextBox)
                Case "Pager"
                    SetupProperty("Configure the user's pager number", DataType.TextBox)
                Case "Mobile"
                    SetupProperty("Configure the user's mobile telephone number", DataType.TextBox)
                Case "Fax"
                    SetupProperty("Configure the user's fax number", DataType.TextBox)
                Case "IPPhone"
                    SetupProperty("Configure the user's IP telephone number", DataType.TextBox)
                Case "Notes"
                    SetupProperty("Notes about this user's telephone settings", DataType.TextBox)
                Case "Company"
                    SetupProperty("Enter the Company Name", DataType.TextBox)
                Case "Department"
                    SetupProperty("Enter the Department Name", DataType.TextBox)
                Case "Manager"
                    SetupProperty("Enter the User's Manager - this is the Active Directory Account name of the user's manager", DataType.TextBox)
                Case "Title"
                    SetupProperty("Enter the User's title", DataType.TextBox)
                Case "EnableRemoteControl"
                    SetupProperty("Allow the user's session to be Remote Controlled. If this setting is configured you must also set the ""Allow Interaction"" and ""Require Permission"" Settings, otherwise the defaults will be applied.", DataType.Boolean)
                Case "AllowInteract"
                    SetupProperty("Determines if the user's Terminal Services session should be allowed to be interacted with. If the ""Enable Remote Control"" Setting is not set, or set to False this setting has no effect.", DataType.Boolean)
                Case "RequirePermission"
                    SetupProperty("Should be user be prompted to give permission. If the ""Enable Remote Control"" Setting is not set, or set to False this setting has no effect.", DataType.Boolean)
                Case "TSConnectDrive"
                    SetupProperty("Specifies the Drive Letter to connect as the User's Home Drive when the User is connecting to Terminal Services. This should be used in conjunction with the ""Terminal Services Connect Drive To"" Property. This should be in the format driveletter: - for example H:", DataType.TextBox)
                Case "TSConnectDriveTo"
                    SetupProperty("Specifies the Network Path to connect the User's Home Drive Letter to when the User is connecting to Terminal Services. This must be a UNC Path, if a local path is set the Terminal Services Local Path setting is overwritten with this value.", DataType.TextBox)
                Case "TSDenyPermission"
                    SetupProperty("Denies the User from Connecting to Terminal Services", DataType.Boolean)
                Case "TSLocalPath"
                    SetupProperty("Sets the User's Local Path when the User is connecting to Terminal Services", DataType.TextBox)
                Case "TSProfilePath"
                    SetupProperty("Sets the Profile Path for the User when the user is connecting to Terminal Services, for example \\profileserver\%username%.", DataType.TextBox)
            End Select
            ' This calls the inherited parameterless ShowDialog, which blocks until the form
            ' closes. Because its signature differs, it does not recurse into this overload.
            Me.ShowDialog()
        Catch ex As Exception
            ' Any exception during setup is reported here, including the unknown data type thrown
            ' by SetupProperty, and the form is disposed without being shown.
            MessageBox.Show("There was an error loading the general property for " & PropertyTag & Environment.NewLine & ex.Message, "Error Loading General Property", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Records the data type and help text, then changes the form to suit that type: which controls
    ''' are visible, which options are enabled, and what the field starts with. It ends with
    ''' SetHelp, which replaces the plain help text set on the next lines with help plus the option
    ''' sentence.
    ''' </summary>
    Public Sub SetupProperty( _
    ByVal PropertyHelp As String, _
    ByVal DataType As DataType _
    )
        PropertyDataType = DataType
        Me.PropertyHelp = PropertyHelp
        Me.txtDescription.Text = PropertyHelp

        Select Case DataType
            Case DataType.TextBox
                Me.txtPropertyValue.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
                ' The "<CLEAR>" marker is not copied into the field, so the user starts with an
                ' empty box. A "<NOT SET>" value is copied, and radSetValue_CheckedChanged blanks
                ' it if the user switches to Set.
                If PropertyValue <> "<CLEAR>" Then Me.txtPropertyValue.Text = PropertyValue
                Me.txtPropertyValue.Focus()

            Case DataType.TextBoxMandatory
                ' For mandatory fields, Clear and Do Not Set are disabled and Set is forced on.
                ' btnOK_Click therefore always reaches its mandatory branch, which refuses empty
                ' text.
                Me.radClearValue.Enabled = False
                Me.radDoNotSetValue.Enabled = False
                Me.radSetValue.Checked = True
                Me.txtPropertyValue.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
                Me.txtPropertyValue.Text = PropertyValue
                ' This focuses the inner input box of the picker field. frmAccountProperty_Shown
                ' focuses the field again once the form is visible.
                Me.txtPropertyValue.txtInput.Focus()

            Case DataType.TextArea
                Me.txtPropertyValue.FieldType = FieldWithPicker.FieldTypeEnum.MultiLine
                If PropertyValue <> "<CLEAR>" Then Me.txtPropertyValue.Text = PropertyValue

            ' Dates keep the field's current type and show the DatePicker link. The link opens
            ' DateSelector and writes the chosen date back as text.
            Case DataType.Date, DataType.DateTime
                Me.DatePicker.Visible = True
                If PropertyValue <> "<CLEAR>" Then Me.txtPropertyValue.Text = PropertyValue

            ' For true/false properties the text field is hidden and the combo shown under a label
            ' carrying the display name. Clear is disabled, so only Set or Do Not Set can be
            ' chosen.
            Case DataType.Boolean
                Me.radClearValue.Enabled = False
                Me.lblComboTitle.Visible = True
                Me.lblComboTitle.Text = PropertyDisplay
                Me.txtPropertyValue.Visible = False
                Me.cboBooleanValue.Visible = True
                ' Only a real value is looked up, and the comparison ignores case. For example,
                ' "TRUE" selects index 0, and "[IsStaff]" selects the variable item if that
                ' TrueFalse variable still exists. The loop does not stop at a match, so the last
                ' matching item wins.
                If PropertyValue <> "" And PropertyValue <> "<CLEAR>" And PropertyValue <> "<NOT SET>" Then
                    Dim selected As Boolean = False
                    For i As Integer = 0 To Me.cboBooleanValue.Items.Count - 1
                        If Me.cboBooleanValue.Items.Item(i).ToString.ToLower = PropertyValue.ToLower Then
                            Me.cboBooleanValue.SelectedIndex = i
                            selected = True
                        End If
                    Next
                    ' When nothing matches, the user is warned and the default selection of index
                    ' 0 ("True") stays.
                    If selected = False Then
                        MessageBox.Show("Warning the selected value: " & PropertyValue & " was not found, selecting the default item", "Item Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If

            Case Else
                Throw (New ApplicationException("Unknown Data Type: " & DataType.ToString))
        End Select

        SetHelp()
    End Sub

    ''' <summary>
    ''' Cancel disposes the form without touching oAccountConfiguration, so no edit is applied.
    ''' </summary>
    Private Sub btnCancel_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks that a text box holds a whole number that fits Int32. For example, "42" passes, while
    ''' "12.5" or "abc" fail. On failure it brings the box into view by selecting its parent tab
    ''' page, or ParentTab when given, which wins because it is applied second. It then focuses the
    ''' box and throws, leaving the message to the caller's error handling.
    ''' </summary>
    Public Sub CheckControlNumeric( _
    ByVal oTextBox As TextBox, _
    ByVal DisplayName As String, _
    Optional ByVal ParentTab As TabPage = Nothing _
    )
        Dim TextValue As String = oTextBox.Text
        Dim ConvertedValue As Integer = 0

        If Int32.TryParse(TextValue, ConvertedValue) = False Then
            If TypeOf oTextBox.Parent Is TabPage Then
                Me.tabcMaster.SelectedTab = oTextBox.Parent
            End If
            If ParentTab IsNot Nothing Then Me.tabcMaster.SelectedTab = ParentTab
            oTextBox.Focus()
            Throw New ApplicationException("The value for " & DisplayName & " must be numeric")
        End If
    End Sub

    ''' <summary>
    ''' The handler works in three stages: markers for the Do Not Set and Clear options, then
    ''' reading the typed value when Set is chosen, then validating by tag and storing. Any
    ''' exception is caught below, so the form stays open for correction and only a complete write
    ''' disposes it.
    ''' </summary>
    Private Sub btnOK_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnOK.Click
        Try
            If Me.radDoNotSetValue.Checked = True Then Me.PropertyValue = "<NOT SET>"
            If Me.radClearValue.Checked = True Then Me.PropertyValue = "<CLEAR>"

            If Me.radSetValue.Checked = True Then
                Select Case Me.PropertyDataType
                    Case DataType.Boolean
                        ' The combo text is stored as shown, either "True", "False" or a bracketed
                        ' variable name such as "[IsStaff]".
                        Me.PropertyValue = Me.cboBooleanValue.Text
                    Case DataType.TextBoxMandatory
                        If Me.txtPropertyValue.Text = "" Then
                            Me.txtPropertyValue.Focus()
                            Throw (New ApplicationException("This is a mandatory field and must be completed"))
                        End If
                        Me.PropertyValue = Me.txtPropertyValue.Text
                    ' DateTime is not listed here, so a DateTime property reaches the Case Else
                    ' below.
                    Case DataType.Date, DataType.TextBox
                        Me.PropertyValue = Me.txtPropertyValue.Text
                        ' An empty field is treated the same as choosing Clear: "" becomes
                        ' "<CLEAR>".
                        If Me.txtPropertyValue.Text = "" Then Me.PropertyValue = "<CLEAR>"
                    Case DataType.TextArea
                        ' Each line feed (character 10) from the multi-line field is replaced with
                        ' Environment.NewLine, which is a carriage return plus line feed on
                        ' Windows.
                        Me.PropertyValue = Me.txtPropertyValue.Text.Replace(Char.ConvertFromUtf32(10), Environment.NewLine)
                        If Me.txtPropertyValue.Text = "" Then Me.PropertyValue = "<CLEAR>"
                    Case Else
                        Throw (New ApplicationException("Cannot store value as " & Me.PropertyDataType.ToString & " is an unknown Data Type"))
                End Select
            End If

            ' The tag decides which configuration section and member receives the string. Any tag
            ' not listed falls to Case Else and raises an error that the Catch shows.
            Select Case Me.PropertyTag
                Case "LDAPPath"
                    If Me.PropertyValue.Length < 8 Then Throw (New ApplicationException("The LDAP Path must be a valid LDAP Path starting with LDAP://"))
                    If Me.PropertyValue.ToLower.Substring(0, 7) = "ldap://" Then
                        Me.PropertyValue = "LDAP://" & Me.PropertyValue.Substring(7)
                    Else
                        Me.txtPropertyValue.Focus()
                        Throw (New ApplicationException("The LDAP path must start with LDAP://"))
                    End If
                    Me.oAccountConfiguration.Account.LDAPPath = Me.PropertyValue
                Case "FirstName"
                    Me.oAccountConfiguration.General.FirstName = Me.PropertyValue
                Case "Initials"
                    Me.oAccountConfiguration.General.Initials = Me.PropertyValue
                Case "Surname"
                    Me.oAccountConfiguration.General.Surname = Me.PropertyValue
                Case "DisplayName"
                    Me.oAccountConfiguration.General.DisplayName = Me.PropertyValue
                Case "Description"
                    Me.oAccountConfiguration.General.Description = Me.PropertyValue
                Case "Office"
                    Me.oAccountConfiguration.General.Office = Me.PropertyValue
                Case "TelephoneNumber"
                    Me.oAccountConfiguration.General.TelephoneNumber = Me.PropertyValue
                Case "EMail"
                    Me.oAccountConfiguration.General.EMail = Me.PropertyValue
                Case "WebPage"
                    Me.oAccountConfiguration.General.WebPage = Me.PropertyValue
                Case "Street"
                    Me.oAccountConfiguration.Address.Street = Me.PropertyValue
                Case "POBox"
                    Me.oAccountConfiguration.Address.POBox = Me.PropertyValue
                Case "City"
                    Me.oAccountConfiguration.Address.City = Me.PropertyValue
                Case "StateProvince"
                    Me.oAccountConfiguration.Address.StateProvince = Me.PropertyValue
                Case "ZIPPostCode"
                    Me.oAccountConfiguration.Address.ZIPPostCode = Me.PropertyValue
                Case "CountryRegion"
                    Me.oAccountConfiguration.Address.CountryRegion = Me.PropertyValue
                Case "Password"
                    Me.oAccountConfiguration.Account.Password = Me.PropertyValue
                Case "MustChangePassword"
                    Me.oAccountConfiguration.Account.MustChangePassword = Me.PropertyValue
                Case "CannotChangePassword"
                    Me.oAccountConfiguration.Account.CannotChangePassword = Me.PropertyValue
                Case "PasswordNeverExpires"
                    Me.oAccountConfiguration.Account.PasswordNeverExpires = Me.PropertyValue
                Case "AccountDisabled"
                    Me.oAccountConfiguration.Account.AccountDisabled = Me.PropertyValue
                Case "AccountExpiryDate"
                    Me.oAccountConfiguration.Account.AccountExpiryDate = Me.PropertyValue
                Case "ProfilePath"
                    Me.oAccountConfiguration.Profile.ProfilePath = Me.PropertyValue
                Case "LoginScript"
                    Me.oAccountConfiguration.Profile.LoginScript = Me.PropertyValue
                Case "HomeFolderPath"
                    Me.oAccountConfiguration.Profile.HomeFolderPath = Me.PropertyValue
                Case "ConnectDriveLetter"
                    Me.oAccountConfiguration.Profile.ConnectDriveLetter = Me.PropertyValue
                Case "ConnectDriveTo"
                    Me.oAccountConfiguration.Profile.ConnectDriveTo = Me.PropertyValue
                Case "Home"
                    Me.oAccountConfiguration.Telephone.Home = Me.PropertyValue
                Case "Pager"
                    Me.oAccountConfiguration.Telephone.Pager = Me.PropertyValue
                Case "Mobile"
                    Me.oAccountConfiguration.Telephone.Mobile = Me.PropertyValue
                Case "Fax"
                    Me.oAccountConfiguration.Telephone.Fax = Me.PropertyValue
                Case "IPPhone"
                    Me.oAccountConfiguration.Telephone.IPPhone = Me.PropertyValue
                Case "Notes"
                    Me.oAccountConfiguration.Telephone.Notes = Me.PropertyValue
                Case "Company"
                    Me.oAccountConfiguration.Organisation.Company = Me.PropertyValue
                Case "Department"
                    Me.oAccountConfiguration.Organisation.Department = Me.PropertyValue
                Case "Manager"
                    Me.oAccountConfiguration.Organisation.Manager = Me.PropertyValue
                Case "Title"
                    Me.oAccountConfiguration.Organisation.Title = Me.PropertyValue
                Case "AllowInteract"
                    Me.oAccountConfiguration.RemoteControl.AllowInteract = Me.PropertyValue
                Case "EnableRemoteControl"
                    Me.oAccountConfiguration.RemoteControl.EnableRemoteControl = Me.PropertyValue
                Case "RequirePermission"
                    Me.oAccountConfiguration.RemoteControl.RequirePermission = Me.PropertyValue
                Case "TSConnectDrive"
                    Me.oAccountConfiguration.TerminalServicesProfile.TSConnectDrive = Me.PropertyValue
                Case "TSConnectDriveTo"
                    Me.oAccountConfiguration.TerminalServicesProfile.TSConnectDriveTo = Me.PropertyValue
                Case "TSDenyPermission"
                    Me.oAccountConfiguration.TerminalServicesProfile.TSDenyPermission = Me.PropertyValue
                Case "TSLocalPath"
                    Me.oAccountConfiguration.TerminalServicesProfile.TSLocalPath = Me.PropertyValue
                Case "TSProfilePath"
                    Me.oAccountConfiguration.TerminalServicesProfile.TSProfilePath = Me.PropertyValue
                Case Else
                    Throw (New ApplicationException("The specified PropertyTag is unknown: " & Me.PropertyTag))
            End Select
            ' Dispose runs only after the value has been validated and written, so an error leaves
            ' the form open.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Setting Property: " & ex.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub radSetValue_CheckedChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles radSetValue.CheckedChanged
        ' The value group is shown only while Set is chosen. A marker left in the field is emptied
        ' so the user does not edit "<CLEAR>" or "<NOT SET>" as literal text.
        Me.grpbSetValue.Visible = radSetValue.Checked
        If radSetValue.Checked = True Then
            If (txtPropertyValue.Text = "<CLEAR>") Or (txtPropertyValue.Text = "<NOT SET>") Then Me.txtPropertyValue.Text = ""
        End If
        SetHelp()
    End Sub

    Private Sub radDoNotSetValue_CheckedChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles radDoNotSetValue.CheckedChanged
        SetHelp()
    End Sub

    Private Sub radClearValue_CheckedChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles radClearValue.CheckedChanged
        SetHelp()
    End Sub

    ''' <summary>
    ''' Rebuilds the description as the stored help text, a blank line, and one sentence for the
    ''' chosen option. The three checks run in order, so if more than one option were ticked the
    ''' last check would win.
    ''' </summary>
    Private Sub SetHelp()
        Dim AddLine As String = ""
        If Me.radClearValue.Checked = True Then AddLine = "The configuration setting will be cleared"
        If Me.radDoNotSetValue.Checked = True Then AddLine = "The configuration setting will not be set if this is a new Account, if this Account is being updated the existing setting will not be changed."
        If Me.radSetValue.Checked = True Then AddLine = "The configuration setting will be set to the configured value"
        Me.txtDescription.Text = PropertyHelp & Environment.NewLine & Environment.NewLine & AddLine
    End Sub

    Private Sub DatePicker_LinkClicked( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs _
    ) Handles DatePicker.LinkClicked
        ' DateSelector is shown modally. Only a confirmed choice is written, as a long date string
        ' in the current culture's format.
        Dim dlgDatePicker As New DateSelector
        dlgDatePicker.ShowDialog()
        If dlgDatePicker.DateIsSelected = True Then
            Me.txtPropertyValue.Text = dlgDatePicker.DateSelected.ToLongDateString
        End If
    End Sub

    ''' <summary>
    ''' Focus calls made in SetupProperty run before the form is visible. The field is focused again
    ''' here, and the combo takes precedence when it is visible.
    ''' </summary>
    Private Sub frmAccountProperty_Shown( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Me.Shown
        If Me.txtPropertyValue.Visible = True Then Me.txtPropertyValue.Focus()
        If Me.cboBooleanValue.Visible = True Then Me.cboBooleanValue.Focus()
    End Sub
End Class
