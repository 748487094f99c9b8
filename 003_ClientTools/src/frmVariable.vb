' A dialog for creating a new automation variable in the current profile, or for editing an
' existing one. On load it fills the type and data-type combos with ComboItem entries tagged with
' enum values. When UpdateExisting is set, it looks up the variable by UpdateExistingVariableName
' and copies its properties into the controls. Change handlers enable, disable or hide groups and
' tabs for the chosen type, and fetch a validation expression from the web service for non-custom
' data types. On OK, ValidateForm throws ApplicationException at the first problem, then
' SetVariable copies the controls into oVariable, which is either the existing entry or a new one
' added to the profile.
Imports CALSANEX.XIA.Automation
Imports System.Text.RegularExpressions
Public Class frmVariable
    ''' <summary>
    ''' Name of the variable being edited. OK compares it case-insensitively with the typed name and
    ''' passes it to ReplaceVariableUsage when the name changes.
    ''' </summary>
    Public UpdateExistingVariableName As String = ""
    ''' <summary>
    ''' Chooses edit or create mode. Both Load and OK read it, so it must be set before the form is
    ''' shown.
    ''' </summary>
    Public UpdateExisting As Boolean
    ''' <summary>
    ''' The variable being edited or built. Load fills it from the profile, and OK looks it up again
    ''' or creates a new one before SetVariable writes to it.
    ''' </summary>
    Private oVariable As AutomationVariable

    Private Sub frmVariable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XIAHelp.HelpNamespace = XIAHelpFile

        ' Each item carries its enum value as the Tag, which SetVariable casts back.
        ' cboVariableType_SelectedIndexChanged matches on the caption text instead, so these
        ' captions must stay in step with its Select Case strings.
        cboVariableType.Items.Add(New ComboItem("Text", VariableType.Text))
        cboVariableType.Items.Add(New ComboItem("Password", VariableType.Password))
        cboVariableType.Items.Add(New ComboItem("Fixed List", VariableType.FixedList))
        cboVariableType.Items.Add(New ComboItem("Editable List", VariableType.EditableList))
        cboVariableType.Items.Add(New ComboItem("True / False", VariableType.TrueFalse))
        cboVariableType.Items.Add(New ComboItem("Active Directory Search", VariableType.ActiveDirectorySearch))

        ' Setting the index fires SelectedIndexChanged, which sets the groups up for "Text" before
        ' any existing values are loaded.
        cboVariableType.SelectedIndex = 0

        ' The "Custom" caption is also matched by text in ValidateForm and
        ' cboDataType_SelectedIndexChanged.
        cboDataType.Items.Add(New ComboItem("Any Input", VariableDataType.FreeInput))
        cboDataType.Items.Add(New ComboItem("Letters only", VariableDataType.AlphaText))
        cboDataType.Items.Add(New ComboItem("AlphaNumeric", VariableDataType.AlphaNumericText))
        cboDataType.Items.Add(New ComboItem("Numeric", VariableDataType.Numeric))
        cboDataType.Items.Add(New ComboItem("Custom", VariableDataType.Custom))
        cboDataType.Items.Add(New ComboItem("Email Address", VariableDataType.EmailAddress))
        cboDataType.Items.Add(New ComboItem("Upper Case Letters", VariableDataType.UpperCase))
        cboDataType.Items.Add(New ComboItem("Lower Case Letters", VariableDataType.LowerCase))
        cboDataType.Items.Add(New ComboItem("Password", VariableDataType.Password))

        ' This fires cboDataType_SelectedIndexChanged, so ShowRegularExpression queries the web
        ' service for the Any Input expression even when a new variable is being created.
        cboDataType.SelectedIndex = 0

        cboDefaultBoolean.SelectedIndex = 0
        chkRequiredField.Checked = True

        ' Indexes 0 to 3 map to ADSearchType values through the Select Case blocks below and in
        ' SetVariable.
        cboADSearchType.SelectedIndex = 0
        chkADSearchSubtree.Checked = True

        If UpdateExisting = True Then

            ' The lookup result is used here without a check for Nothing; the OK handler repeats
            ' the lookup and does check it.
            oVariable = CurrentProfile.AutomationVariables.FindByName(UpdateExistingVariableName)

            'populate controls with existing values
            txtVariableName.Text = oVariable.VariableName
            txtDisplayName.Text = oVariable.VariableDisplayName
            txtHelpText.Text = oVariable.VariableHelpText
            ' A selection failure is reported and loading carries on, so the combo keeps the index
            ' set above.
            Try
                FormSupport.SelectComboItem(cboVariableType, oVariable.VariableType)
            Catch ex As Exception
                MessageBox.Show("Error selecting the Variable Type: " & ex.Message, "Variable Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Try
                ' Selecting the data type fires ShowRegularExpression before the stored expression
                ' and error are copied in on the next lines.
                FormSupport.SelectComboItem(cboDataType, oVariable.VariableDataType)
            Catch ex As Exception
                MessageBox.Show("Error selecting the Variable Data Type: " & ex.Message, "Variable Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            chkVariableHidden.Checked = oVariable.HiddenVariable
            txtValidationExpression.Text = oVariable.ValidationExpression
            txtValidationError.Text = oVariable.ValidationError
            txtDefaultValue.Text = oVariable.DefaultValue
            ' Boolean.ToString gives "True" or "False". If no item matches, FindStringExact
            ' returns -1 and the selection is cleared.
            cboDefaultBoolean.SelectedIndex = cboDefaultBoolean.FindStringExact(oVariable.DefaultBoolean.ToString)
            chkRequiredField.Checked = oVariable.RequiredField

            'empty the list ready to be populated
            lstOptionValues.Items.Clear()
            Dim sValue As String
            For Each sValue In oVariable.OptionalValues
                lstOptionValues.Items.Add(sValue)
            Next

            ' Both radios are set explicitly, so their CheckedChanged handlers enable or disable
            ' the length box to match.
            radLengthLimited.Checked = oVariable.EnforceMaxLength
            radLengthUnlimited.Checked = Not oVariable.EnforceMaxLength
            txtVariableMaxLength.Text = oVariable.MaxLength.ToString
            ' For any non-custom type, this overwrites the stored expression and error just loaded
            ' with the ones the service returns. Custom exits early, so its stored text is kept.
            ShowRegularExpression()

            ' Any value outside these four cases leaves the index at 0, as set earlier.
            Select Case oVariable.ADSearchType
                Case ADSearchType.EnabledAccounts
                    cboADSearchType.SelectedIndex = 0
                Case ADSearchType.DisabledAccounts
                    cboADSearchType.SelectedIndex = 1
                Case ADSearchType.UsersPasswordDoesntExpire
                    cboADSearchType.SelectedIndex = 2
                Case ADSearchType.CustomSearch
                    cboADSearchType.SelectedIndex = 3
            End Select
            txtADSearchFilter.Text = oVariable.ADSearchFilter
            txtADPropertyName.Text = oVariable.ADSearchProperty
            txtADSearchRoot.Text = oVariable.ADSearchRoot
            ' Changing this radio fires ToggleUseDomanRootPath, which enables the root box and
            ' clears it when the computer-domain radio is checked.
            radADUseCustomLDAPRoot.Checked = Not oVariable.ADUseComputerRoot
            chkADSearchSubtree.Checked = oVariable.ADSearchSubtree
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything to the profile.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The checks run in order, and the first failure throws an ApplicationException whose message
    ''' btnOK_Click shows. As side effects, it normalises the LDAP prefix and writes "0" into the
    ''' max length box.
    ''' </summary>
    Private Sub ValidateForm()

        'check the valiable name is a valid name 
        Dim oRegExVariableName As New Regex(AutomationVariable.VariableNameRegExp)
        ' This runs before the required-field checks, so the name pattern alone decides whether an
        ' empty name fails at this point.
        If oRegExVariableName.IsMatch(txtVariableName.Text) = False Then
            Throw New ApplicationException("The Variable Name contains invalid Characters")
        End If

        FormSupport.CheckControl(txtVariableName, "Variable Name")
        FormSupport.CheckControl(txtDisplayName, "Variable Display Name")
        ' Help text is only required for variables that are shown to the user.
        If Not chkVariableHidden.Checked Then
            FormSupport.CheckControl(txtHelpText, "Variable Help Text")
        End If

        ' This group is enabled only for the Active Directory Search type, so the other types skip
        ' the AD checks.
        If grpbActiveDirectorySettings.Enabled = True Then
            If txtADSearchFilter.Enabled = True Then
                FormSupport.CheckControl(txtADSearchFilter, "Active Directory Search Filter")
            End If

            If radADUseCustomLDAPRoot.Checked = True Then
                If txtADSearchRoot.Text.ToLower.StartsWith("ldap://") = False Then
                    Throw New ApplicationException("The LDAP Path must start with ""LDAP://""")
                End If
                txtADSearchRoot.Text = "LDAP://" & txtADSearchRoot.Text.Substring(7, txtADSearchRoot.Text.Length - 7)
            End If

            If txtADPropertyName.Enabled = True Then
                FormSupport.CheckControl(txtADPropertyName, "Active Directory Property Name")
            End If
        End If
        If cboDataType.Text = "Custom" Then
            FormSupport.CheckControl(txtValidationExpression, "Custom Validation String")
            FormSupport.CheckControl(txtValidationError, "Custom Validation Error")

            Try
                ' The match result is ignored. The call only builds the pattern, so an invalid
                ' expression throws, and that error is rethrown with its message.
                If Regex.IsMatch("test", txtValidationExpression.Text) = False Then
                End If
            Catch ex As Exception
                Throw New ApplicationException("The specified Custom Validation Expression is invalid: " & ex.Message)
            End Try
        End If

        If cboVariableType.Text = "Fixed List" Then
            ' Switching to tabData shows the user the list that needs fixing before the message
            ' appears.
            If lstOptionValues.Items.Count = 0 Then
                tabcMaster.SelectedTab = tabData
                Throw New ApplicationException("Please enter some items to be displayed in the Fixed List")
            End If
            Dim FoundDefaultValue As Boolean = False
            If txtDefaultValue.Text <> "" Then
                Dim buffer As String
                For Each buffer In lstOptionValues.Items
                    ' The comparison ignores case, like the duplicate check in AddOptionValue; for
                    ' example, a default of "yes" matches the option "Yes".
                    If txtDefaultValue.Text.ToLower = buffer.ToLower Then
                        FoundDefaultValue = True
                    End If
                Next
                If FoundDefaultValue = False Then
                    tabcMaster.SelectedTab = tabData
                    Throw New ApplicationException("The Default Value selected """ & txtDefaultValue.Text & """ must be one of the Option Values in the list")
                End If
            End If
        End If

        If radLengthUnlimited.Checked = True Then
            ' generate this value anyway, because the form uses it to display unlimited
            txtVariableMaxLength.Text = "0"
        End If

        If radLengthUnlimited.Checked = False Then
            ' Only a limited length needs a number checked; tabValues is passed along with the
            ' control.
            FormSupport.CheckControlNumeric(txtVariableMaxLength, "Maximum Length", tabValues)
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Any exception from validation or saving lands in the Catch below, which shows the
            ' message and leaves the form open.
            ValidateForm()
            If UpdateExisting Then
                ' The entry is looked up again instead of reusing the one from Load, and a missing
                ' entry stops the save.
                oVariable = CurrentProfile.AutomationVariables.FindByName(UpdateExistingVariableName)
                If oVariable Is Nothing Then
                    Throw New ApplicationException("Unexpected error, cannot locate the Variable Entry to update")
                End If
                ' Because the comparison ignores case, a rename that only changes case skips the
                ' duplicate check and ReplaceVariableUsage, but SetVariable still saves the new
                ' casing.
                If UpdateExistingVariableName.ToLower <> txtVariableName.Text.ToLower Then
                    ' only need to carry out the following check if the account names are different
                    'please the variable name has been changed - check this name is not already in use
                    Dim oVariableTest As AutomationVariable = CurrentProfile.AutomationVariables.FindByName(txtVariableName.Text)
                    If oVariableTest IsNot Nothing Then
                        Throw New ApplicationException("You cannot re-assign this Variable entry to this name as another entry has already been made for " & txtVariableName.Text)
                    End If

                    ' References elsewhere in the profile are changed from the old name to the new
                    ' one; the variable itself is renamed afterwards in SetVariable.
                    CurrentProfile.ReplaceVariableUsage(UpdateExistingVariableName, txtVariableName.Text)
                End If
                SetVariable()
            End If
            If Not UpdateExisting Then
                ' In create mode any existing entry with the name is a clash, whatever its case,
                ' as far as FindByName matches it.
                Dim oVariableTest As AutomationVariable = CurrentProfile.AutomationVariables.FindByName(txtVariableName.Text)
                If oVariableTest IsNot Nothing Then
                    Throw New ApplicationException("You cannot create this Variable entry to this account as another entry has already been made for " & txtVariableName.Text)
                End If
                ' The new variable is added to the collection only after SetVariable has filled
                ' it, so a conversion failure inside SetVariable leaves the collection unchanged.
                oVariable = New AutomationVariable()
                SetVariable()
                CurrentProfile.AutomationVariables.Add(oVariable)
            End If
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Copies every control into oVariable whatever the chosen type, so values from disabled groups
    ''' are saved as well. oVariable must already be set.
    ''' </summary>
    Sub SetVariable()
        LogEvent("Setting Standard Variable Options...", TraceEventType.Information)
        'set the standard attributes on the account first
        oVariable.VariableName = txtVariableName.Text
        oVariable.VariableDisplayName = txtDisplayName.Text
        oVariable.VariableHelpText = txtHelpText.Text
        ' If nothing is selected, SelectedItem is Nothing and reading .Tag throws; the caller's
        ' Catch reports it.
        oVariable.VariableType = CType(DirectCast(cboVariableType.SelectedItem, ComboItem).Tag, VariableType)

        oVariable.VariableDataType = CType(DirectCast(cboDataType.SelectedItem, ComboItem).Tag, VariableDataType)
        oVariable.ValidationExpression = txtValidationExpression.Text
        oVariable.ValidationError = txtValidationError.Text
        oVariable.HiddenVariable = chkVariableHidden.Checked

        LogEvent("Setting Variable Option Values...", TraceEventType.Information)

        'empty the list ready to be populated
        oVariable.OptionalValues.Clear()
        Dim sValue As String
        For Each sValue In lstOptionValues.Items
            oVariable.OptionalValues.Add(sValue)
        Next

        oVariable.DefaultValue = Me.txtDefaultValue.Text
        ' Converts the combo text "True" or "False" to Boolean; text that cannot be converted
        ' throws InvalidCastException.
        oVariable.DefaultBoolean = CType(cboDefaultBoolean.Text, Boolean)
        oVariable.EnforceMaxLength = Me.radLengthLimited.Checked
        ' Relies on ValidateForm having left either numeric text or "0" in the box.
        oVariable.MaxLength = CType(Me.txtVariableMaxLength.Text, Integer)
        oVariable.RequiredField = chkRequiredField.Checked
        ' The index mapping mirrors the one in Load. An index of -1 matches no case and leaves
        ' ADSearchType unchanged.
        Select Case cboADSearchType.SelectedIndex
            Case 0
                oVariable.ADSearchType = ADSearchType.EnabledAccounts
            Case 1
                oVariable.ADSearchType = ADSearchType.DisabledAccounts
            Case 2
                oVariable.ADSearchType = ADSearchType.UsersPasswordDoesntExpire
            Case 3
                oVariable.ADSearchType = ADSearchType.CustomSearch
        End Select
        oVariable.ADSearchFilter = txtADSearchFilter.Text
        oVariable.ADSearchProperty = txtADPropertyName.Text
        oVariable.ADSearchRoot = txtADSearchRoot.Text
        oVariable.ADSearchSubtree = chkADSearchSubtree.Checked
        ' Saves the computer-domain radio, while Load restores it as the inverse of the
        ' custom-root radio.
        oVariable.ADUseComputerRoot = radADUseComputerDomainRoot.Checked
        LogEvent("Setting Standard Variable complete", TraceEventType.Information)

    End Sub
    ''' <summary>
    ''' Maps the local data type to the web service enum member with the same name, then asks the
    ''' service for its validation expression and error message. Custom exits first, so text the
    ''' user typed is kept.
    ''' </summary>
    Private Sub ShowRegularExpression()
        Try
            Dim ttDataType As VariableDataType = CType(DirectCast(cboDataType.SelectedItem, ComboItem).Tag, VariableDataType)
            Dim xiaVDataType As ClientTools.XIAAutomationWS.VariableDataType
            Select Case ttDataType
                Case VariableDataType.Custom
                    Exit Sub
                Case VariableDataType.AlphaText
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.AlphaText
                Case VariableDataType.AlphaNumericText
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.AlphaNumericText
                Case VariableDataType.EmailAddress
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.EmailAddress
                Case VariableDataType.FreeInput
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.FreeInput
                Case VariableDataType.Numeric
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.Numeric
                Case VariableDataType.UpperCase
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.UpperCase
                Case VariableDataType.LowerCase
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.LowerCase
                Case VariableDataType.Password
                    xiaVDataType = ClientTools.XIAAutomationWS.VariableDataType.Password
            End Select
            ' A failed service call lands in the Catch and is reported, and the boxes keep their
            ' previous text.
            Dim oRegexInfo As ClientTools.XIAAutomationWS.RegularExpressionInformation = oXIAAutomation.GET_RegualarExpression(xiaVDataType)
            txtValidationExpression.Text = oRegexInfo.ValidationExpression
            txtValidationError.Text = oRegexInfo.ValidationError
            ' If the new text equals the old, TextChanged does not fire, so this call makes sure
            ' the match label is refreshed.
            ValidateExpression()
        Catch ex As Exception
            MessageBox.Show("Could not display the Regular Expression Information for the Data Type: " & ex.Message, "Regular Expression Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Gives live feedback by testing the sample text against the current pattern. A bad pattern
    ''' shows its error in the label instead of throwing.
    ''' </summary>
    Private Sub ValidateExpression()
        'check that the regular expression is valid
        Try
            ' IsMatch finds the pattern anywhere in the input unless it is anchored; for example,
            ' "[0-9]" matches "a1".
            If Regex.IsMatch(txtValidateTest.Text, txtValidationExpression.Text) Then
                txtRegExMatch.ForeColor = Color.Black
                txtRegExMatch.Text = "Match"
            Else
                txtRegExMatch.ForeColor = Color.Red
                txtRegExMatch.Text = "No Match"
            End If
        Catch ex As Exception
            txtRegExMatch.ForeColor = Color.Red
            txtRegExMatch.Text = "Error: " & ex.Message
        End Try
    End Sub

    Private Sub txtValidationExpression_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValidationExpression.TextChanged
        ValidateExpression()
    End Sub

    Private Sub txtValidateTest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValidateTest.TextChanged
        ValidateExpression()
    End Sub

    Private Sub cboVariableType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariableType.SelectedIndexChanged
        ' Every change resets the groups to their defaults first, so settings from the previously
        ' chosen type never carry over. ValidateForm relies on the AD group's Enabled state set
        ' here.
        cboDefaultBoolean.Visible = False
        grpbMaxLength.Enabled = True
        grpbValidation.Enabled = True
        grpbActiveDirectorySettings.Enabled = False
        Select Case cboVariableType.Text
            Case "Text"
                grpbOptionalValues.Enabled = False
                txtDefaultValue.Enabled = True
                cboDefaultBoolean.Visible = False
            Case "Password"
                grpbOptionalValues.Enabled = False
                txtDefaultValue.Enabled = False
                cboDefaultBoolean.Visible = False
            Case "True / False"
                grpbOptionalValues.Enabled = False
                txtDefaultValue.Enabled = False
                cboDefaultBoolean.Visible = True
                grpbMaxLength.Enabled = False
                grpbValidation.Enabled = False
            ' Both list types accept options and a default, but only Fixed List requires the
            ' default to be one of the options.
            Case "Fixed List", "Editable List"
                grpbOptionalValues.Enabled = True
                txtDefaultValue.Enabled = True
                cboDefaultBoolean.Visible = False
            Case "Active Directory Search"
                grpbOptionalValues.Enabled = False
                txtDefaultValue.Enabled = False
                grpbMaxLength.Enabled = False
                grpbValidation.Enabled = False
                grpbActiveDirectorySettings.Enabled = True
        End Select
    End Sub

    Private Sub btnAddValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddValue.Click
        AddOptionValue()

    End Sub
    Private Sub txtAddOptionValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddOptionValue.GotFocus
        'remove the default accept button during text entry for the option values
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtAddOptionValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddOptionValue.LostFocus
        'put the default accept button back when the option value text box loses the focus
        Me.AcceptButton = btnOK
    End Sub

    Private Sub txtAddOptionValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddOptionValue.KeyDown
        If e.KeyData = Keys.Enter Then
            AddOptionValue()
            ' Marking the key as handled stops Enter from being processed further after the value
            ' is added.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Rejects empty text and values already in the list regardless of case; for example, "Yes" is
    ''' refused when "YES" is present. On success it clears the box and keeps focus there for the
    ''' next entry.
    ''' </summary>
    Private Sub AddOptionValue()

        If txtAddOptionValue.Text = "" Then
            MessageBox.Show("Please enter a value to add", "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtAddOptionValue.Focus()
            Exit Sub
        End If
        Dim setValue As String
        ' added no case support (OD-236)
        For Each setValue In lstOptionValues.Items
            If setValue.ToLower = txtAddOptionValue.Text.ToLower Then
                MessageBox.Show("The Option " & txtAddOptionValue.Text & " is already in the list", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        lstOptionValues.Items.Add(txtAddOptionValue.Text)
        txtAddOptionValue.Text = ""
        txtAddOptionValue.Focus()
    End Sub

    Private Sub btnRemoveValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveValue.Click
        If lstOptionValues.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Only the first selected item is removed.
        lstOptionValues.Items.Remove(lstOptionValues.SelectedItems(0))
    End Sub

    Private Sub cboDataType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDataType.SelectedIndexChanged
        ' The expression and error can be edited only for Custom; other data types show the
        ' service's text read-only.
        txtValidationExpression.ReadOnly = Not (cboDataType.Text = "Custom")
        txtValidationError.ReadOnly = Not (cboDataType.Text = "Custom")
        ShowRegularExpression()

    End Sub

    Private Sub radLengthUnlimited_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLengthUnlimited.CheckedChanged
        ' Both radios use the same expression, so whichever radio changes, the box ends up enabled
        ' only when the length is limited.
        txtVariableMaxLength.Enabled = radLengthLimited.Checked
    End Sub

    Private Sub radLengthLimited_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLengthLimited.CheckedChanged
        txtVariableMaxLength.Enabled = radLengthLimited.Checked
    End Sub

    Private Sub chkVariableHidden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVariableHidden.CheckedChanged
        ' Hidden variables lose the three detail tabs. Unchecking adds them back at the end of the
        ' tab list in this order, and the values in their controls are kept and still saved.
        If chkVariableHidden.Checked = True Then
            tabcMaster.TabPages.Remove(tabData)
            tabcMaster.TabPages.Remove(tabValues)
            tabcMaster.TabPages.Remove(tabActiveDirectory)
        Else
            tabcMaster.TabPages.Add(tabData)
            tabcMaster.TabPages.Add(tabValues)
            tabcMaster.TabPages.Add(tabActiveDirectory)
        End If
    End Sub

    Private Sub cboADSearchType_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboADSearchType.SelectedIndexChanged
        ' Any search type other than Custom clears and disables the filter and property boxes, so
        ' switching away from Custom discards whatever was typed there.
        Select Case cboADSearchType.Text
            Case "Custom"
                txtADSearchFilter.Enabled = True
                txtADPropertyName.Enabled = True
            Case Else
                txtADSearchFilter.Text = ""
                txtADPropertyName.Text = ""
                txtADSearchFilter.Enabled = False
                txtADPropertyName.Enabled = False
        End Select
    End Sub

    Private Sub radADUseComputerDomainRoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radADUseComputerDomainRoot.CheckedChanged
        ToggleUseDomanRootPath()
    End Sub
    ''' <summary>
    ''' Enables the root box only for a custom LDAP root, and clears it when the computer's domain
    ''' root is chosen, so a stale path is not saved.
    ''' </summary>
    Private Sub ToggleUseDomanRootPath()
        txtADSearchRoot.Enabled = radADUseCustomLDAPRoot.Checked
        If radADUseComputerDomainRoot.Checked Then
            txtADSearchRoot.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Both radios call the same toggle, so the state is right whichever one raises the event.
    ''' </summary>
    Private Sub radADUseCustomLDAPRoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radADUseCustomLDAPRoot.CheckedChanged
        ToggleUseDomanRootPath()
    End Sub
End Class
