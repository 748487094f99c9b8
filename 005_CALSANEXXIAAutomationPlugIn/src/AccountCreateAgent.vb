Imports System
Imports System.IO
Imports System.Web
Imports System.Collections.Specialized
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Management
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.DirectoryServices.ActiveDirectory
Imports System.ComponentModel

Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Exchange
Imports CALSANEX.XIA.Web.Controls
Imports TSUSEREXLib

''' <summary>
''' Creates a directory user account, or moves and updates an existing one, from an
''' AccountCreateTask. It can then replicate the domain.
''' </summary>
Public Class AccountCreateAgent

    Inherits AutomationAgent
#Region "Classes and Declarations"

    'Local Declarations
    Private oNewAccount As System.DirectoryServices.DirectoryEntry
    Private oAccountCreateTask As AccountCreateTask
    Private oTarget As LDAPParameters
    Private oVariableDictionary As VariableDictionary
    Private oChosenAccountLogonName As AccountLogonName
    Private AccountExists As Boolean

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        AutomationAgentName = "Account Create / Update Agent"
    End Sub

#End Region

#Region "Action Execute Support"

    Public Sub ExecuteAction(ByVal oAccountCreateTask As AccountCreateTask, ByRef oVariableDictionary As VariableDictionary)
        Dim oResults As SearchResultCollection = Nothing

        Try

            AutomationTaskName = oAccountCreateTask.TaskName

            Me.oAccountCreateTask = oAccountCreateTask
            Me.oVariableDictionary = oVariableDictionary

            'Log start of agent execution
            TraceEvent("Starting Account Create Agent...")

            ' oTarget supplies both the domain searched for existing accounts and the container a
            ' new or moved account is placed in.
            oTarget = ActiveDirectorySupport.ConvertLDAPPath(oAccountCreateTask.AccountConfiguration.Account.LDAPPath)

            'Need to verify that we have specified a list of account logon names before proceeding
            If oAccountCreateTask.AccountConfiguration.Account.AccountLogonNames.Count = 0 Then
                ' Without at least one name no logon name could be chosen, so the task stops here.
                Throw New ApplicationException("No User Account Logon Names were specified")
            End If

            ' Tries each logon name in order and stops at the first one that already exists. If
            ' none exists, the name left chosen is the last one in the list, and that is the one
            ' created.
            For Each oLogonName In oAccountCreateTask.AccountConfiguration.Account.AccountLogonNames

                'Search for the account using the LDAP path
                Dim oSearcher As New DirectorySearcher("LDAP://" + oTarget.DomainDN)

                'Derive filter for account search
                oSearcher.Filter = "(&(objectCategory=person)(objectClass=user)(samAccountName=" + ActiveDirectorySupport.EscapeLDAPFilterValue(oLogonName.LogonName) + "))"

                'Search for the User Account
                If oResults IsNot Nothing Then oResults.Dispose()
                oResults = oSearcher.FindAll

                ' oResults is replaced on each pass. After the loop it holds the search for the
                ' chosen name, which is what the later uses of oResults(0) rely on.
                AccountExists = (oResults.Count > 0)
                oSearcher.Dispose()

                oChosenAccountLogonName = oLogonName

                If AccountExists Then
                    Exit For
                End If

            Next

            ' Both names are stored before ExpandVariables runs, so the expansion below sees the
            ' chosen logon name. The stored account name takes the form DOMAIN\logon.
            If oAccountCreateTask.VariableOutput.AccountNameVariable <> "" Then
                If Not oVariableDictionary.ContainsVariable(oAccountCreateTask.VariableOutput.AccountNameVariable) Then
                    Throw New ApplicationException("Could not store the output of the Account Creation Task because the Variable in which to store the Account Name was not available: " & oAccountCreateTask.VariableOutput.AccountNameVariable)
                Else
                    oVariableDictionary(oAccountCreateTask.VariableOutput.AccountNameVariable) = oTarget.DomainName & "\" & oChosenAccountLogonName.LogonName
                    TraceEvent("Stored the Account Name created / updated in the Automation Variable: " & oAccountCreateTask.VariableOutput.AccountNameVariable & " as '" & oVariableDictionary(oAccountCreateTask.VariableOutput.AccountNameVariable) & "'")
                End If
            Else
                TraceEvent("No variable name was specified to store the Account Name in")
            End If

            If oAccountCreateTask.VariableOutput.UserNameVariable <> "" Then
                'Stores the output of the Username into requested variable
                If Not oVariableDictionary.ContainsVariable(oAccountCreateTask.VariableOutput.UserNameVariable) Then
                    Throw New ApplicationException("Could not store the Username output of the Account Creation Task because the Variable in which to store the User Name was not available: " & oAccountCreateTask.VariableOutput.UserNameVariable)
                Else
                    oVariableDictionary(oAccountCreateTask.VariableOutput.UserNameVariable) = oChosenAccountLogonName.LogonName
                    TraceEvent("Stored the User Name created / updated in the Automation Variable: " & oAccountCreateTask.VariableOutput.UserNameVariable & " as '" & oVariableDictionary(oAccountCreateTask.VariableOutput.UserNameVariable) & "'")
                End If
            Else
                TraceEvent("No variable name was specified to store the User Name in")
            End If

            'Expand all variables as applicable for the entire job, this greatly
            'simplifies specification of attribute values in configuration
            VariableSupport.ExpandVariables(oAccountCreateTask, oVariableDictionary, "", "", New StringCollection())

            TraceEvent("Account Exists: " & AccountExists)
            TraceEvent("Account Creation Domain: " & oTarget.DomainDN)
            TraceEvent("Account Creation Path: " & oTarget.CompletePathDN)
            If AccountExists Then
                TraceEvent("Account Current Location: " & oResults(0).GetDirectoryEntry.Parent.Properties("distinguishedName").Value.ToString)
            End If

            'Currently we only attempt to move the User Object when we have chosen to update the Existing Account
            If AccountExists Then 'Account exists, can chose to update acount, move it or not
                'If requested, throw an exception if the account already is expected to exist
                If oAccountCreateTask.ThrowExceptionIfAccountExists Then
                    Throw New ApplicationException("The requested User Account already exists and XIA was instructed to throw an Exception if another user account was attempted to be created with the same name")
                End If

                ' The first match is taken as the account to update.
                oNewAccount = oResults(0).GetDirectoryEntry

                'Determine if we should update the existing user account
                If oAccountCreateTask.UpdateExistingAccount Then

                Else 'Do not update the existing user account and exit the function
                    'Indicate that the update of the existing account is bypassed due to its existence
                    AuditEvent("The Update of the Existing Account " & oChosenAccountLogonName.LogonName & " at " & oAccountCreateTask.AccountConfiguration.Account.LDAPPath & " was bypassed as the Account already exists at path """ & oNewAccount.Path & """ and XIA was not requested to update it", AuditType.Information)
                    ' Leaves without updating or moving the account and without replicating.
                    Exit Sub
                End If

                Try
                    Dim Source As String

                    If oAccountCreateTask.MoveExistingAccount Then

                        'Determine if Account is already in correct OU
                        Source = oNewAccount.Parent.Path

                        ' Paths are compared as strings, and a move is attempted only when they
                        ' differ.
                        If Source <> oTarget.DestinationEntry.Path Then
                            Try
                                TraceEvent("Attempting to move Account...")

                                'Try to move the account
                                oNewAccount.MoveTo(oTarget.DestinationEntry)

                                AuditEvent("Moved existing Account """ + oChosenAccountLogonName.LogonName + """ from """ + Source + """ to path """ + oTarget.DestinationEntry.Path + """", AuditType.Success)
                            Catch ex0 As Exception
                                Throw New ApplicationException("Failed to move Account """ + oChosenAccountLogonName.LogonName + """ from """ + Source + """ to path """ + oTarget.DestinationEntry.Path + " - " + ex0.Message)
                            End Try
                        Else
                            TraceEvent("The Account is already in the correct OU")
                        End If
                    End If

                    'Populate the account properties
                    SetAccountProperties()

                    'Audit successful account update
                    AuditEvent("Updated Active Directory Account """ + oChosenAccountLogonName.LogonName + """ at """ + oNewAccount.Path + """", AuditType.Success)
                Catch ex As Exception
                    Throw New ApplicationException("Updating Existing Account """ + oChosenAccountLogonName.LogonName + """ at " + oTarget.CompletePathDN + " failed with error: " + ex.Message)
                End Try

            Else 'Account does not exist, create it
                Try
                    'Create the account entry name
                    'Default should be to use the Account Username, which is a bit more meaningful
                    'However, there are certain circumstances when a customer wishes to mask the logon ID from the
                    'User, in which case the specified Account CN is used
                    Dim sCN As String = oChosenAccountLogonName.LogonName
                    ' A configured AccountCN replaces the logon name as the CN. It applies only to
                    ' newly created accounts, and existing accounts keep their CN.
                    If Not String.IsNullOrEmpty(oAccountCreateTask.AccountConfiguration.Account.AccountCN) Then
                        'Use specified account CN
                        sCN = oAccountCreateTask.AccountConfiguration.Account.AccountCN
                    End If

                    TraceEvent("Creating account with CN " & sCN)
                    ' Children.Add only stages the object. It is written to the directory at the
                    ' first CommitChanges in SetAccountProperties, after sAMAccountName is set.
                    oNewAccount = oTarget.DestinationEntry.Children.Add("CN=" & ActiveDirectorySupport.EscapeDnValue(sCN), "user")

                    'Populate the account properties
                    SetAccountProperties()

                    AuditEvent("Created new Active Directory Account """ + oChosenAccountLogonName.LogonName + """ at LDAP://" + oTarget.CompletePathDN, AuditType.Success)
                Catch ex As Exception
                    Throw New ApplicationException("Creating new Active Directory Account """ + oChosenAccountLogonName.LogonName + """ at LDAP://" + oTarget.CompletePathDN + " failed with error: " + ex.Message)
                End Try

            End If
        Catch ex As Exception
            ' Failures are reported here and not rethrown to the caller.
            ReportFailure(ex, oAccountCreateTask)
        Finally
            If oResults IsNot Nothing Then oResults.Dispose()
        End Try

        ' This is outside the Try, so replication still runs after a failure has been reported,
        ' provided the target was resolved.
        ' The Exit Sub taken when an existing account is not to be updated skips it.
        If oTarget IsNot Nothing Then ReplicateAD(oTarget.DomainName, oTarget.DomainDN)
    End Sub

    Private Sub ReplicateAD(ByVal DomainName As String, ByVal PartitionName As String)
        If oAccountCreateTask.ReplicateActiveDirectory Then
            TraceEvent("Replicating Active Directory for domain " & DomainName & " on partition " & PartitionName)

            Dim oDomainContext As New DirectoryContext(DirectoryContextType.Domain, DomainName)
            Dim oDomain As Domain = Domain.GetDomain(oDomainContext)
            For Each oDomainController As DomainController In oDomain.DomainControllers
                TraceEvent("Replicating domain controller " & oDomainController.Name)
                ' CrossSite also pulls changes from domain controllers in other sites.
                ' PartitionName is the domain DN, so only the domain partition is synchronised.
                oDomainController.SyncReplicaFromAllServers(PartitionName, SyncFromAllServersOptions.CrossSite)
            Next
        Else
            TraceEvent("Replication of Active Directory bypassed as this was not configured for this Account Create Task.")
        End If
    End Sub

    Private Sub SetAccountProperties()

        Dim oAccountConfiguration As AccountConfiguration = oAccountCreateTask.AccountConfiguration

        EditProperty("sAMAccountName", oChosenAccountLogonName.LogonName)
        ' The first commit writes a new object to the directory before the remaining attributes
        ' are set. Manager and distinguishedName depend on the user already existing.
        oNewAccount.CommitChanges()


        Try
            ' The "<CLEAR>" marker is stripped so EditProperty gets an empty string and clears the
            ' UPN. This also changes the chosen logon name object itself.
            oChosenAccountLogonName.UPNLogonName = oChosenAccountLogonName.UPNLogonName.Replace("<CLEAR>", "")
            EditProperty("userPrincipalName", oChosenAccountLogonName.UPNLogonName)

        Catch ex As Exception
            Throw New ApplicationException("XIA could not set the UPN Logon Name to: " & oChosenAccountLogonName.UPNLogonName)
        End Try

        'General Configuration
        EditProperty("givenName", oAccountConfiguration.General.FirstName)
        EditProperty("initials", oAccountConfiguration.General.Initials)
        EditProperty("sn", oAccountConfiguration.General.Surname)
        EditProperty("displayName", oAccountConfiguration.General.DisplayName)
        EditProperty("description", oAccountConfiguration.General.Description)
        EditProperty("physicalDeliveryOfficeName", oAccountConfiguration.General.Office)
        EditProperty("telephoneNumber", oAccountConfiguration.General.TelephoneNumber)
        EditProperty("mail", oAccountConfiguration.General.EMail)
        EditProperty("wWWHomePage", oAccountConfiguration.General.WebPage)

        'Address Configuration
        EditProperty("l", oAccountConfiguration.Address.City)
        EditProperty("c", oAccountConfiguration.Address.CountryRegion)
        EditProperty("postOfficeBox", oAccountConfiguration.Address.POBox)
        EditProperty("st", oAccountConfiguration.Address.StateProvince)
        EditProperty("streetAddress", oAccountConfiguration.Address.Street)
        EditProperty("postalCode", oAccountConfiguration.Address.ZIPPostCode)

        'Profile Configuration

        EditProperty("profilePath", oAccountConfiguration.Profile.ProfilePath)
        EditProperty("scriptPath", oAccountConfiguration.Profile.LoginScript)
        EditProperty("homeDrive", oAccountConfiguration.Profile.ConnectDriveLetter)

        ' homeDirectory takes ConnectDriveTo when a drive letter is configured, otherwise
        ' HomeFolderPath. HomeFolderPath is never written while a drive letter is set.
        If oAccountConfiguration.Profile.ConnectDriveLetter = "" Then
            EditProperty("homeDirectory", oAccountConfiguration.Profile.HomeFolderPath)
        Else
            EditProperty("homeDirectory", oAccountConfiguration.Profile.ConnectDriveTo)
        End If

        'Telephone Configuration
        EditProperty("homePhone", oAccountConfiguration.Telephone.Home)
        EditProperty("pager", oAccountConfiguration.Telephone.Pager)
        EditProperty("mobile", oAccountConfiguration.Telephone.Mobile)
        EditProperty("facsimileTelephoneNumber", oAccountConfiguration.Telephone.Fax)
        EditProperty("ipPhone", oAccountConfiguration.Telephone.IPPhone)
        EditProperty("info", oAccountConfiguration.Telephone.Notes)

        'Organisation Configuration
        EditProperty("company", oAccountConfiguration.Organisation.Company)
        EditProperty("department", oAccountConfiguration.Organisation.Department)
        EditProperty("title", oAccountConfiguration.Organisation.Title)

        'Manager may only be set once the users exists
        'Set Manager using samAccountName

        Select Case oAccountConfiguration.Organisation.Manager

            Case "<CLEAR>" 'Clear the Attribute
                EditProperty("manager", "<CLEAR>")

            ' Unlike EditProperty, an empty manager value leaves the attribute unchanged here.
            ' Only "<CLEAR>" removes it.
            Case "", "<NOT SET>"

            Case Else
                Try
                    Dim oManager As DirectoryEntry = ActiveDirectorySupport.LocateUserAccount(oAccountConfiguration.Organisation.Manager)

                    ' The manager attribute holds a distinguished name, so the located account's
                    ' DN is stored rather than the configured name.
                    Dim oManagerPath As String = oManager.Properties("distinguishedName").Item(0).ToString
                    TraceEvent("Setting the User Account to have Manager: " & oManagerPath)
                    EditProperty("manager", oManagerPath)
                Catch ex As Exception
                    Throw New ApplicationException("Could not assign the Manager Account: " & ex.Message)
                End Try

        End Select

        ' Directory attributes must be committed before the principal lookup below. FindByIdentity
        ' reads the stored object by its DN, and a new account has no stored DN until this point.
        oNewAccount.CommitChanges()

        Dim oPrincipalContext As New PrincipalContext(ContextType.Domain, oTarget.DomainName)
        Dim oUserDN As String = oNewAccount.Properties("distinguishedName").Value.ToString
        TraceEvent(" Locating User Principal using DN '" & oUserDN & "'")
        ' The principal is an account-management view of the same directory object, used for the
        ' enabled, expiry and password settings.
        Dim oUserPrincipal As UserPrincipal = UserPrincipal.FindByIdentity(oPrincipalContext, IdentityType.DistinguishedName, oUserDN)

        TraceEvent("Configuring Account Disabled")

        'Account Disabled
        If oAccountConfiguration.Account.AccountDisabled <> "" Then
            Try
                ' Boolean.Parse accepts only "true" or "false" in any case. Any other value fails
                ' here and is rewrapped with the attribute name.
                oUserPrincipal.Enabled = Not Boolean.Parse(oAccountConfiguration.Account.AccountDisabled)
            Catch ex As Exception
                Throw New ApplicationException("Cannot set the Account Disabled attribute - " & ex.Message)
            End Try
        Else
            TraceEvent("XIA was requested to not alter the Account Disabled setting")
        End If

        TraceEvent("Configuring Account Expiry Date")

        'Account Expiry Date
        If oAccountConfiguration.Account.AccountExpiryDate <> "" Then
            If oAccountConfiguration.Account.AccountExpiryDate = "<CLEAR>" Then
                TraceEvent("Clearing Account Expiry Date")
                ' Nothing removes the expiry date, so the account never expires.
                oUserPrincipal.AccountExpirationDate = Nothing
            Else
                TraceEvent("Parsing Account expiry: " & oAccountConfiguration.Account.AccountExpiryDate)
                ' DateTime.Parse uses the current culture. A value carrying an offset is converted
                ' to local time before the extra day is added.
                TraceEvent(" - Configuring Account expiry to: " & DateTime.Parse(oAccountConfiguration.Account.AccountExpiryDate).ToString)
                'Add a day to the expiry date effectively setting expiry to the end of day specified
                'The End Date passed by the User is represented as follows
                '"2005-01-04T00:00:00+09:30"
                'Logically, we would like the Account to expire at the end of the day specified, that is at 2005-01-04T23:59:59+09:30
                'Adding the extra day to the time returned by the Account Expiry Date effectively does this as it sets the time to 
                '2005-01-05T00:00:00+09:30 effectively the end of the day specified
                oUserPrincipal.AccountExpirationDate = DateTime.Parse(oAccountConfiguration.Account.AccountExpiryDate).AddDays(1)
            End If
        Else
            TraceEvent("Account expiry was not required to be set")
        End If

        TraceEvent("Configuring User Cannot Change Password using value '" & oAccountConfiguration.Account.CannotChangePassword & "'...")

        'User Cannot Change Password
        If oAccountConfiguration.Account.CannotChangePassword <> "" Then
            ' Anything other than "true" or "false" throws a FormatException. It is not wrapped
            ' here, so the caller's create/update wrapper reports it.
            Dim oCannotChangePassword As Boolean = Boolean.Parse(oAccountConfiguration.Account.CannotChangePassword)
            If oCannotChangePassword Then
                TraceEvent(" - Setting User Cannot Change Password as True")
                oUserPrincipal.UserCannotChangePassword = True
            Else
                TraceEvent(" - Setting User Cannot Change Password as False")
                oUserPrincipal.UserCannotChangePassword = False
            End If
        Else
            TraceEvent(" - User Cannot Change Password was not required to be set")
        End If

        TraceEvent("Configuring Password Never Expires")

        'Password Never Expires
        If oAccountConfiguration.Account.PasswordNeverExpires <> "" Then
            Dim oPasswordNeverExpires As Boolean = Boolean.Parse(oAccountConfiguration.Account.PasswordNeverExpires)
            TraceEvent("Setting Password Never Expires to " & oPasswordNeverExpires.ToString)
            oUserPrincipal.PasswordNeverExpires = oPasswordNeverExpires
        Else
            TraceEvent("Password Never Expires was not required to be set")
        End If

        TraceEvent("Confirming principal settings...")
        ' Principal settings are saved first, then any remaining cached directory changes are
        ' committed.
        oUserPrincipal.Save()
        oNewAccount.CommitChanges()

        'The SetPassword on Existing Accounts logic enables XIA to retain the current password on the account
        TraceEvent("Configuring Account Password")
        ' AccountExists reflects the search made before any change. A newly created account
        ' therefore always takes the configured password.
        If AccountExists And Not oAccountConfiguration.Account.SetPasswordOnUpdateExisting Then
            TraceEvent("The User Account already exists and XIA was not instructed to modify passwords on existing user accounts.")
        Else 'Password set for a new account or to force the setting of the account password regardless
            If oAccountConfiguration.Account.Password <> "" Then
                ' Only asterisks matching the password's length are logged, never the password.
                TraceEvent("Setting the account password " & New String("*"c, oAccountConfiguration.Account.Password.Length))
                ' A password of "<CLEAR>" becomes an empty string and is set as an empty password.
                CheckClear(oAccountConfiguration.Account.Password)
                oUserPrincipal.SetPassword(oAccountConfiguration.Account.Password)
            Else
                TraceEvent("Not setting Account Password as no password specified in the configuration")
            End If
        End If

        TraceEvent("Configuring 'User Must Change Password' setting...")

        'User Must Change Password
        'Note that UserPrincipal.ExpirePasswordNow and UserPrincipal.RefreshExpiredPassword will not work
        'unless a password has been set for the account as otherwise the change password page launched
        'by both methods produces an Access Denied if a password has not been specified for the account
        If oAccountConfiguration.Account.MustChangePassword <> "" Then
            Dim oMustChangePassword As Boolean = Boolean.Parse(oAccountConfiguration.Account.MustChangePassword)
            If oMustChangePassword Then
                TraceEvent(" - Configured User Must Change Password as true")
                oUserPrincipal.ExpirePasswordNow()
            Else
                TraceEvent(" - Configured User Must Change Password as false")
                oUserPrincipal.RefreshExpiredPassword()
            End If
        Else
            TraceEvent("XIA was requested to not alter User Must Change Password setting")
        End If

        oUserPrincipal.Dispose()
        oPrincipalContext.Dispose()

        'Terminal Services Configuration

        TraceEvent("Performing Terminal Services Tasks...")

        ' AllowLogon values: TSDenyPermission = True writes 0 (deny), False writes 1 (allow).
        Const TerminalServerDisableLogon As Integer = 0
        Const TerminalServerEnableLogon As Integer = 1

        ' The Terminal Services settings below change only the entry's cache. They are written by
        ' the final CommitChanges further down.
        Dim oTSUserEx As ADsTSUserEx = oNewAccount.NativeObject

        'tsProperty1
        If oAccountConfiguration.TerminalServicesProfile.TSDenyPermission <> "" Then
            ' CType accepts "True"/"False" and numeric strings, where nonzero means True. This is
            ' looser than the Boolean.Parse used for the principal settings.
            If CType(oAccountConfiguration.TerminalServicesProfile.TSDenyPermission, Boolean) Then
                oTSUserEx.AllowLogon = TerminalServerDisableLogon
            Else
                oTSUserEx.AllowLogon = TerminalServerEnableLogon
            End If
        Else
            TraceEvent("""Allow Terminal Services"" Setting was not required to be set")
        End If

        'tsProfilePath
        Dim oValue As String = DetermineTSValue(oAccountConfiguration.TerminalServicesProfile.TSProfilePath, "Terminal Services Profile Path")
        If Not oValue Is Nothing Then
            oTSUserEx.TerminalServicesProfilePath = oValue
        End If

        'tsHomeDrive
        oValue = DetermineTSValue(oAccountConfiguration.TerminalServicesProfile.TSConnectDrive, "Terminal Services Home Drive Letter")
        If Not oValue Is Nothing Then
            oTSUserEx.TerminalServicesHomeDrive = oValue
        End If

        'Decide which of ConnectDriveTo and LocalPath we should set the Terminal Services Home Directory to
        'If a drive letter has been specified, then set it to the Connect Drive To path, otherwise
        'set it to the local path if a TS local path has been specified
        If oAccountConfiguration.TerminalServicesProfile.TSConnectDrive = "" Then
            ' Without a drive letter, the TS home directory comes from TSLocalPath and is left
            ' alone when that is blank. With a drive letter, TSLocalPath is ignored.
            If oAccountConfiguration.TerminalServicesProfile.TSLocalPath <> "" Then
                oValue = DetermineTSValue(oAccountConfiguration.TerminalServicesProfile.TSLocalPath, "Terminal Services Local Path")
                If Not oValue Is Nothing Then
                    oTSUserEx.TerminalServicesHomeDirectory = oValue
                End If
            End If
        Else
            oValue = DetermineTSValue(oAccountConfiguration.TerminalServicesProfile.TSConnectDriveTo, "Terminal Services Connect Drive To Path")
            If Not oValue Is Nothing Then
                oTSUserEx.TerminalServicesHomeDirectory = oValue
            End If
        End If

        'tsRemoteControl
        TraceEvent("Configuring Terminal Services Remote Control Settings")

        If oAccountConfiguration.RemoteControl.EnableRemoteControl <> "" Then
            If CBool(oAccountConfiguration.RemoteControl.EnableRemoteControl) Then
                Dim bAllow_Interaction As Boolean = False
                Dim bRequire_Permission As Boolean = True

                If oAccountConfiguration.RemoteControl.AllowInteract <> "" Then
                    bAllow_Interaction = CBool(oAccountConfiguration.RemoteControl.AllowInteract)
                End If

                If oAccountConfiguration.RemoteControl.RequirePermission <> "" Then
                    bRequire_Permission = CBool(oAccountConfiguration.RemoteControl.RequirePermission)
                End If

                ' Remote-control codes written below: 0 disabled, 1 interact with permission, 2
                ' interact without permission, 3 view with permission, 4 view without permission.
                ' With both options blank the defaults give 3.
                If bAllow_Interaction = False Then
                    If bRequire_Permission = False Then
                        oTSUserEx.EnableRemoteControl = 4
                    Else
                        If bRequire_Permission = True Then
                            oTSUserEx.EnableRemoteControl = 3
                        End If
                    End If
                Else 'bAllow_Interaction = True

                    If bAllow_Interaction = True Then
                        If bRequire_Permission = False Then
                            oTSUserEx.EnableRemoteControl = 2
                        Else
                            If bRequire_Permission = True Then
                                oTSUserEx.EnableRemoteControl = 1
                            End If
                        End If
                    End If

                End If

                TraceEvent("Setting Remote Control Setting to Enabled - Allow Interaction: " + bAllow_Interaction.ToString + " - Require Permission: " + bRequire_Permission.ToString)
            Else 'Remote Control Disabled
                TraceEvent("Setting Remote Control Setting to Disabled")
                oTSUserEx.EnableRemoteControl = 0
            End If
        Else
            TraceEvent("""Enable Remote Control"" Setting was not required to be set")
        End If

        TraceEvent("Performing final Account Settings Commit")
        ' Persists the Terminal Services changes and any attributes still in the cache.
        oNewAccount.CommitChanges()

        'Set all specified Active Directory Custom Attributes
        SetCustomDirectoryAttributes(oNewAccount, oAccountCreateTask.CustomDirectoryAttributes, oAccountCreateTask.CommitImmediately)

    End Sub

    ''' <summary>
    ''' Returns Nothing to mean "leave unchanged" and "" to mean "clear". A "&lt;CLEAR&gt;" value
    ''' becomes "" through CheckClear.
    ''' </summary>
    Private Function DetermineTSValue(ByVal Value As String, ByVal DisplayName As String) As String
        'Determine the value to set the Terminal Services Property to

        If Value <> "" Then
            CheckClear(Value)
            TraceEvent("Setting " & DisplayName & " property to " & Value)
            Return Value
        Else
            TraceEvent("XIA was not instructed to edit the " & DisplayName & " property")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Changes the caller's variable, turning the "&lt;CLEAR&gt;" marker into an empty string. Any
    ''' other value is left as it is.
    ''' </summary>
    Private Sub CheckClear(ByRef Value As String)
        Select Case Value
            Case "<CLEAR>"
                Value = ""
        End Select
    End Sub

    ''' <summary>
    ''' "&lt;NOT SET&gt;" leaves the attribute untouched. "&lt;CLEAR&gt;" or an empty value removes
    ''' every value. Anything else replaces the attribute with that single value.
    ''' </summary>
    Private Sub EditProperty(ByVal AttributeName As String, ByVal NewValue As String)
        Try
            'Do not set value if set to <NOT SET>
            Select Case NewValue

                Case "<NOT SET>" 'Do not set the value as <NOT SET>
                    Exit Sub

                Case "<CLEAR>" 'Clear the Attribute
                    NewValue = ""
            End Select

            'Clear the value if requested
            If NewValue = "" Then
                oNewAccount.Properties(AttributeName).Clear()
            Else 'Set the Attribute Value
                oNewAccount.Properties(AttributeName).Value = NewValue
            End If

            'Commit the changes to the property if requested to do so
            If oAccountCreateTask.CommitImmediately Then
                ' With CommitImmediately, each attribute is written on its own, so a failure names
                ' that attribute. Otherwise changes wait for the next explicit commit.
                oNewAccount.CommitChanges()
            End If

        Catch ex As Exception
            Throw New ApplicationException("Could not commit the setting for Active Directory Property: " + AttributeName + " to " + NewValue + " - " + ex.Message)
        End Try

    End Sub

#End Region

End Class
