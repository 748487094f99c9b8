Imports System.Text
Imports System.Text.RegularExpressions
Imports CALSANEX.XIA.Automation

''' <summary>
''' Checks variable values against data-type patterns, fixed lists and directory searches.
''' </summary>
Public Class AutomationSupport

    ''' <summary>
    ''' Validate all of the Variables against any Rules that were defined
    ''' </summary>
    ''' <param name="oConfiguration">The Automation Configuration container</param>
    ''' <param name="ProfileName">The Current Profile Name</param>
    ''' <returns>True if all variables validated successfully</returns>
    Public Shared Function ValidateVariables(ByVal oConfiguration As AutomationConfiguration, ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary) As Boolean

        ' Returns True or throws. False is never returned, so callers must catch rather than test
        ' the result.
        Try

            If VariableDictionary Is Nothing Then
                Throw New ApplicationException("The Dictionary passed is NOTHING")
            End If

            If oConfiguration Is Nothing Then Throw New ApplicationException("There is an issue with the Configuration passed to Variable Support")

            Dim oProfile As AutomationProfile = oConfiguration.AutomationProfiles.FindByName(ProfileName)

            ' Verify that the current user can logon to the selected Profile
            If Not oProfile.CurrentUserPermitted Then
                Throw New ApplicationException("You do not have permission to access this Automation Profile")
            End If

            ' Loop through all of the Variables for this Profile and assign them accordingly for execution
            For Each oVariable As AutomationVariable In oProfile.AutomationVariables

                If oVariable Is Nothing Then
                    Throw New ApplicationException("Could not validate all Variables, at least one Variable is not set to an instance of an Object")
                End If

                ' Hidden variables are not checked at all, not even for presence in the
                ' dictionary.
                If Not oVariable.HiddenVariable Then
                    ' If the Provision in the view variables could not be found then throw an exception which is handled accordingly
                    If Not VariableDictionary.ContainsVariable(oVariable.VariableName) Then
                        Throw New ApplicationException("The Variable """ & oVariable.VariableName & """ with the Display name of """ & oVariable.VariableDisplayName & """ was not found in the Variable Dictionary")
                    End If

                    ' Get the old value from the Dictionary
                    Dim Value As String = VariableDictionary(oVariable.VariableName)
                    ' Runs before the type checks, so a required empty value fails here even when
                    ' a default exists.
                    If oVariable.RequiredField And Value.Length = 0 Then
                        Throw New ApplicationException("The Variable """ & oVariable.VariableName & """ with the Display name of """ & oVariable.VariableDisplayName & """ is a requied field however the value is empty")
                    End If

                    ' If the Variable is a boolean value, then manage the value check accordingly
                    If oVariable.VariableType = VariableType.TrueFalse Then
                        ' An empty value takes the default only for the parse test. The dictionary
                        ' value stays empty.
                        If Value.Length = 0 Then Value = oVariable.DefaultBoolean
                        Try
                            ' CBool accepts True or False in any case and numeric strings, with
                            ' zero giving False. Only whether it parses matters.
                            Dim ValidTrueFalse As Boolean = CBool(Value)
                        Catch ex As Exception
                            Throw New ApplicationException("The Variable """ & oVariable.VariableName & """ with the Display name of """ & oVariable.VariableDisplayName & """ was not in the expected True or False format")
                        End Try
                    Else

                        Dim FoundOption As Boolean = False

                        ' If the variable is a fixed list, then check for the item in the collection of Options
                        If oVariable.VariableType = VariableType.FixedList Then
                            For Each Option_Value As String In oVariable.OptionalValues
                                ' The comparison ignores case, so "ABC" matches the option "abc".
                                If Option_Value.ToLower = Value.ToLower Then
                                    FoundOption = True
                                    Exit For
                                End If
                            Next
                            If FoundOption = False Then
                                Throw New ApplicationException("The selected item for """ & oVariable.VariableDisplayName & """ was not an available option within the Fixed List for this Variable")
                            End If
                        End If

                        ' If the variable is an Active Directory Search, then check for the item in the Active Directory
                        Dim FoundADObject As Boolean = False
                        ' A live directory search runs on every validation. The value must equal
                        ' one returned entry, ignoring case.
                        If oVariable.VariableType = VariableType.ActiveDirectorySearch Then
                            For Each Option_Value As String In ActiveDirectorySupport.SearchActiveDirectory(oVariable)
                                If Option_Value.ToLower = Value.ToLower Then
                                    FoundOption = True
                                    Exit For
                                End If
                            Next
                            If FoundOption = False Then
                                Throw New ApplicationException("The value supplied for """ & oVariable.VariableDisplayName & """ was not an available option within the Active Directory Search for this Variable")
                            End If
                        End If

                        ' Overwrites the variable's expression and error from its data type. AD
                        ' passwords keep their configured values.
                        DetermineRegExp(oVariable)

                        ' An empty expression, as for data type None, skips the pattern check.
                        If oVariable.ValidationExpression <> "" Then
                            If Regex.IsMatch(Value, oVariable.ValidationExpression) = False Then
                                Throw New ApplicationException("The Variable " & oVariable.VariableDisplayName & " did not meet the Validation criteria. " & oVariable.ValidationError)
                            End If
                        End If

                        ' If the Maximum Size is enforced, then check the validity of the item against the maximum settings
                        If oVariable.EnforceMaxLength And oVariable.MaxLength <> 0 Then
                            ' The Size Is Enforced, so throw an Exception if the entered Value is Grater than the Enforced Size
                            If Value.Length > oVariable.MaxLength Then
                                ' A MaxLength of 0 disables this check even when enforcement is
                                ' on. A value of exactly MaxLength passes.
                                Throw New ApplicationException("The Variable " & oVariable.VariableDisplayName & " exceeds the maximum allowed Length of " & CStr(oVariable.MaxLength) & " characters")
                            End If
                        End If

                    End If

                End If
            Next

            Return True

        Catch ex As Exception
            ' The first failing variable stops validation, and its message gets this prefix.
            Throw New ApplicationException("The Variables could not be validated: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Update the variable to contain the appropriate RegExp validation rule &amp; error messages
    ''' </summary>
    ''' <param name="oVariable">The Variable, MUST have the Validation Rule and Error unset since the Values are overwritten</param>
    Public Shared Sub DetermineRegExp(ByVal oVariable As AutomationVariable)

        ' Setup any default values
        Select Case oVariable.VariableDataType

            Case VariableDataType.Custom
                ' Do Nothing since we're bypassing the Automatic RegExp for Passwords, the Variables Regular Expression properties 
                ' will be manually entered for AD

            Case Else
                ' Throws for a data type that GetRegularExpression does not list.
                Dim oRegExp As RegularExpressionInformation = GetRegularExpression(oVariable.VariableDataType)
                oVariable.ValidationExpression = oRegExp.ValidationExpression
                oVariable.ValidationError = oRegExp.ValidationError

        End Select

    End Sub

    ''' <summary>
    ''' Determine and return the correct Regular Expression, to be used alongside a Variable
    ''' </summary>
    ''' <param name="VariableDataType">Determine</param>
    ''' <returns>A Regular Expression Object, containing the Validation RegExp and Error Message</returns>
    Public Shared Function GetRegularExpression(ByVal VariableDataType As VariableDataType) As RegularExpressionInformation

        ' Fields start empty, so ActiveDirectoryPassword returns no expression and no error.
        Dim RegExpInfo As New RegularExpressionInformation

        ' Setup any default values
        Select Case VariableDataType

            Case VariableDataType.Custom
                ' Do Nothing since we're bypassing the Automatic RegExp for Passwords, the Variables Regular Expression properties 
                ' will be manually entered for AD

            Case VariableDataType.FreeInput
                ' No validation
                RegExpInfo.ValidationExpression = ""

            ' These patterns are anchored and use *, so the whole value must match and an empty
            ' value passes. Only RequiredField rejects emptiness.
            Case VariableDataType.AlphaNumericText
                ' Alphanumeric
                RegExpInfo.ValidationExpression = "^[A-Za-z0-9]*$"
                RegExpInfo.ValidationError = "The value entered must be letters and numbers only"

            Case VariableDataType.AlphaText
                ' Alphabetical
                RegExpInfo.ValidationExpression = "^[A-Za-z]*$"
                RegExpInfo.ValidationError = "The value entered must be letters only"

            Case VariableDataType.Numeric
                ' Numeric
                RegExpInfo.ValidationExpression = "^[0-9]*$"
                RegExpInfo.ValidationError = "The value entered must be numeric"

            Case VariableDataType.EmailAddress
                ' Email Address
                RegExpInfo.ValidationExpression = "^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
                RegExpInfo.ValidationError = "The value entered is not a valid email address"

            Case VariableDataType.UpperCase
                ' Uppercase
                RegExpInfo.ValidationExpression = "^[A-Z]*$"
                RegExpInfo.ValidationError = "The value entered must be Uppercase Letters only"

            Case VariableDataType.LowerCase
                ' Lowercase
                RegExpInfo.ValidationExpression = "^[a-z]*$"
                RegExpInfo.ValidationError = "The value entered must be Lowercase Letters only"

            Case VariableDataType.Password
                ' Password
                RegExpInfo.ValidationExpression = "(?!^[0-9]*$)(?!^[a-zA-Z]*$)^([^\t\r\n]{6,})$"
                ' The lookaheads reject values made only of digits or only of letters. The rest
                ' requires six or more characters with no tab or line break. For example, "abc123"
                ' passes, while "abcdef" and "12345" fail.
                RegExpInfo.ValidationError = "The value entered must be at least 6 characters long and include both letters and numbers"

            Case Else
                ' ValidateVariables reports this with its own prefix.
                Throw New ApplicationException("Unknown Provision Variable Type: " & VariableDataType.ToString)

        End Select

        ' Return the Regular Expression information
        Return RegExpInfo

    End Function

    ''' <summary>
    ''' Return a JavaScript Encoded String
    ''' </summary>
    ''' <param name="StingToEncode">The text that needs to be encoded into a safe javascript form</param>
    ''' <returns>Javascript Safe String</returns>
    ''' <remarks>
    ''' This is not a full Javascript encode as this does not support recursive quotes (quotes within quotes)
    ''' The encode is only concerned with the following chars:
    '''  \
    '''  '
    ''' </remarks>
    Public Shared Function JavaScriptEncode(ByVal StingToEncode As String) As String

        ' Nothing yields an empty string rather than an error.
        If StingToEncode Is Nothing Then
            Return ""
        End If

        'return string
        Dim sReturn As New StringBuilder()

        'Seperate out the string
        For Each c As Char In StingToEncode.ToCharArray()

            'For all the characters which are invalid Within A Javascript string do a search and replace
            Select Case c.ToString()
                ' A backslash goes before each backslash or single quote. For example, It's
                ' becomes It\'s and a\b becomes a\\b. Double quotes and line breaks pass through
                ' unchanged.
                Case "\"
                    sReturn.Append("\")
                Case "'"
                    sReturn.Append("\")
            End Select

            'always add the char back into the string
            sReturn.Append(c.ToString())

        Next

        'return object
        Return sReturn.ToString()

    End Function

End Class

''' <summary>
''' An empty ValidationExpression means no pattern check is applied.
''' </summary>
<Serializable()> Public Class RegularExpressionInformation
    Public ValidationExpression As String = ""
    Public ValidationError As String = ""
End Class
