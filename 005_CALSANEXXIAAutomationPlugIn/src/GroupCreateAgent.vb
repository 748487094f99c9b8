Imports CALSANEX.XIA.Automation

#Region " Group Create Agent "

''' <summary>
''' Creates a security group from a GroupCreateTask, or updates, moves and refills it when a group
''' with the same name already exists.
''' </summary>
Public Class GroupCreateAgent : Inherits AutomationAgent

    Private oNewGroupEntry As System.DirectoryServices.DirectoryEntry
    Private oGroupCreateTask As GroupCreateTask

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        AutomationAgentName = "Group Create / Update Agent"
    End Sub

#End Region

#Region " Main entry Point "

    ''' <summary>
    ''' Every exception raised while processing the task is caught below and passed to ReportFailure
    ''' together with the task.
    ''' </summary>
    Public Sub ExecuteAction(ByVal oGroupCreateTask As GroupCreateTask)
        Dim oDirectorySearcher As DirectoryServices.DirectorySearcher = Nothing
        Dim oSearchResultCollection As DirectoryServices.SearchResultCollection = Nothing
        Try
            AutomationTaskName = oGroupCreateTask.TaskName
            Me.oGroupCreateTask = oGroupCreateTask
            TraceEvent("Starting Group Create Agent...")

            'work out the full path of the Group
            Dim oLDAPParameters As LDAPParameters = ActiveDirectorySupport.ConvertLDAPPath(oGroupCreateTask.LDAPPath)

            'First verify if the Group already exists by searching for it at the specified LDAP path
            oDirectorySearcher = New DirectoryServices.DirectorySearcher("LDAP://" & oLDAPParameters.DomainDN)
            ' The search starts at the domain root, not the configured path, so a group with the
            ' same name anywhere in the domain counts as existing and is the one updated or moved.
            ' The name is escaped so characters such as * or ( cannot change the filter.
            oDirectorySearcher.Filter = "(&(objectCategory=group)(name=" & EscapeLdapFilterValue(oGroupCreateTask.GroupName) & "))"
            oSearchResultCollection = oDirectorySearcher.FindAll
            Dim GroupExists As Boolean = Not (oSearchResultCollection.Count = 0)

            TraceEvent("Group Exists: " & GroupExists)

            TraceEvent("Group Creation Domain: " & oLDAPParameters.DomainDN)
            TraceEvent("Group Creation Path: " & oLDAPParameters.CompletePathDN)

            ' Only the first match is used when several groups share the name.
            If GroupExists Then TraceEvent("Group Current Location: " & oSearchResultCollection.Item(0).GetDirectoryEntry.Parent.Properties("distinguishedName").Value.ToString)

            ' Depending if the Group exists or not we will carry out either Creation or Update
            If GroupExists Then

                ' the Group Already exists, set it to the object
                oNewGroupEntry = oSearchResultCollection(0).GetDirectoryEntry
                ' Without UpdateExistingGroup the group is left untouched, including its
                ' membership, and only an information audit is written.
                If Not oGroupCreateTask.UpdateExistingGroup Then
                    AuditEvent("The Update of the Existing Group " & oGroupCreateTask.GroupName & " at " & oGroupCreateTask.LDAPPath & " was bypassed as the Group Exists at path """ & oNewGroupEntry.Path & """ and XIA was not requested to update it", AuditType.Information)
                    Exit Sub
                End If
                ' try to set the parameters and commit the changes
                Try
                    ' The move happens before any property is written, so a failed move stops the
                    ' update and nothing else is changed.
                    If oGroupCreateTask.MoveExistingGroup Then
                        ' Attempt to move the object
                        Dim oldPath As String = ""
                        Try
                            TraceEvent("Attempting to move Group...")
                            ' Captured before MoveTo, because the entry's Path points at the new
                            ' location afterwards. It stays empty if reading it fails.
                            oldPath = oNewGroupEntry.Path
                            oNewGroupEntry.MoveTo(oLDAPParameters.DestinationEntry)
                            AuditEvent("Moved existing Group " & oNewGroupEntry.Name & " from """ & oldPath & """ to path """ & oLDAPParameters.DestinationEntry.Path & "", AuditType.Success)
                        Catch ex As Exception
                            Throw New ApplicationException("Failed to move Group " & oNewGroupEntry.Name & " from """ & oldPath & """ to path """ & oLDAPParameters.DestinationEntry.Path & " - " & ex.Message)
                        End Try
                    End If
                    ' Group Scope settings are being handled separately below
                    SetGroupProperties(True)
                    AuditEvent("Updated Active Directory Group " & oGroupCreateTask.GroupName & " at LDAP://" & oLDAPParameters.CompletePathDN, AuditType.Success)
                Catch ex As Exception
                    Throw New ApplicationException("Updating Existing Group " & oGroupCreateTask.GroupName & " at " & oLDAPParameters.CompletePathDN & " failed with error: " & ex.Message)
                End Try
            Else
                ' the Group does not exist yet
                ' try and create the Group
                Try
                    ' Children.Add only prepares the entry. The group is written to the directory
                    ' by the first CommitChanges in SetGroupProperties, so a failure before that
                    ' commit leaves no group behind.
                    oNewGroupEntry = oLDAPParameters.DestinationEntry.Children.Add("CN=" & ActiveDirectorySupport.EscapeDnValue(oGroupCreateTask.GroupName), "group")
                    SetGroupProperties(False)
                    AuditEvent("Created new Active Directory Group " & oGroupCreateTask.GroupName & " at LDAP://" & oLDAPParameters.CompletePathDN, AuditType.Success)
                Catch ex As Exception
                    Throw New ApplicationException("Creating new Active Directory Group " & oGroupCreateTask.GroupName & " at LDAP://" & oLDAPParameters.CompletePathDN & " failed with error: " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            ' Report the Failure
            ReportFailure(ex, oGroupCreateTask)
        Finally
            If oSearchResultCollection IsNot Nothing Then oSearchResultCollection.Dispose()
            If oDirectorySearcher IsNot Nothing Then oDirectorySearcher.Dispose()
        End Try
    End Sub

#End Region

#Region " Set Group Properties "

    ''' <summary>
    ''' GroupExists is True only on the update path, so new groups always get a scope. The scope is
    ''' committed on its own, before the other attributes, so a failure there is reported
    ''' separately.
    ''' </summary>
    Private Sub SetGroupProperties(ByVal GroupExists As Boolean)
        'Method that deals with the assigning of the different properties.

        If GroupExists And Not oGroupCreateTask.UpdateExistingGroupScope Then
            ' If the Group exists and XIA was asked no to set the Group Scope the Group Scope needs to be left as it is
            TraceEvent("Bypassing Group Scope Change as group exists and XIA was not instructed to update the Group Scope")
        Else
            ' set the group scope
            Try
                ' Bear in mind that these settings will only affect Windows Server 2000/2003 domains with either mixed OR native mode, since
                ' a Windows NT 4.0 Domain (all controllers in a domain needs to be Windows NT 4.0) 
                ' and a Windows 2000/2003 Domain that is in native mode does not support a domain local group
                Select Case oGroupCreateTask.GroupScope
                    Case CALSANEX.XIA.Automation.GroupScope.UniversalGroup
                        ' Each scope is OR-ed with the security-enabled flag, so this code only
                        ' produces security groups and never distribution groups.
                        oNewGroupEntry.Properties("groupType").Value = ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_SECURITY_ENABLED Or ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_UNIVERSAL_GROUP
                    Case CALSANEX.XIA.Automation.GroupScope.GlobalGroup
                        oNewGroupEntry.Properties("groupType").Value = ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_SECURITY_ENABLED Or ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_GLOBAL_GROUP
                    Case CALSANEX.XIA.Automation.GroupScope.DomainLocalGroup
                        oNewGroupEntry.Properties("groupType").Value = ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_SECURITY_ENABLED Or ActiveDs.ADS_GROUP_TYPE_ENUM.ADS_GROUP_TYPE_DOMAIN_LOCAL_GROUP
                    ' No groupType is set here, but the CommitChanges below still runs.
                    Case Else
                        'Should never happen
                End Select
                oNewGroupEntry.CommitChanges()
            Catch ex As Exception
                Throw New ApplicationException("Setting the Group Scope to " & oGroupCreateTask.GroupScope.ToString & " failed with Exception " & ex.Message)
            End Try
        End If

        'Edit all properties of the newly created Group based on the Task object received
        EditProperty("description", oGroupCreateTask.Description)
        ' samAccountName is kept equal to the group name, which is the attribute AddRemoveAccount
        ' searches on.
        EditProperty("samAccountName", oGroupCreateTask.GroupName)
        EditProperty("info", oGroupCreateTask.Notes)


        ' Commits description, samAccountName and info together.
        oNewGroupEntry.CommitChanges()

        ' modify the group membership
        ModifyGroupMembership()
    End Sub

#End Region

#Region " Modify Group Membership "

    ''' <summary>
    ''' Runs after the attributes are committed. With ClearGroupMembership every current member is
    ''' removed and RemoveAccountsFromGroup is ignored. Adds run last, so an account in both lists
    ''' ends up a member.
    ''' </summary>
    Private Sub ModifyGroupMembership()
        ' list of group members
        Dim oGroup As ActiveDs.IADsGroup = CType(oNewGroupEntry.NativeObject, ActiveDs.IADsGroup)
        ' test if the group members should be cleared
        If oGroupCreateTask.ClearGroupMembership Then
            For Each MyMember As ActiveDs.IADs In oGroup.Members
                oGroup.Remove(MyMember.ADsPath)
            Next
        Else
            For Each oStringObject As StringObject In oGroupCreateTask.RemoveAccountsFromGroup
                AddRemoveAccount(oGroup, oStringObject.Value, AddRemoveAction.Remove)
            Next
        End If
        'Add the Accounts - does not matter if they are in the group already or not, the add/remove methods will ascertain that.
        For Each oStringObject As StringObject In oGroupCreateTask.AddAccountsToGroup
            AddRemoveAccount(oGroup, oStringObject.Value, AddRemoveAction.Add)
        Next
    End Sub

#End Region

#Region " Add Remove Account "

    Private Enum AddRemoveAction
        Add
        Remove
    End Enum
    Private Sub AddRemoveAccount(ByVal oADSIGroup As ActiveDs.IADsGroup, ByVal AccountPath As String, ByVal Action As AddRemoveAction)
        ' method used to add or remove a member to the collection
        ' Locate the Account
        If Not AccountPath.Contains("\") Then Throw New ApplicationException("The path of the Account """ & AccountPath & """ is not in the correct format of DomainName\AccountName")

        Dim oDomainName As String = AccountPath.Split(Char.Parse("\"))(0).Trim
        Dim oAccountName As String = AccountPath.Split(Char.Parse("\"))(1).Trim

        Dim oDirectorySearcher As New DirectoryServices.DirectorySearcher("LDAP://" & oDomainName)
        Dim oFilterAccountName As String = EscapeLdapFilterValue(oAccountName)
        ' Matches groups and user objects whose objectCategory is person, so computer accounts,
        ' which also have objectClass user, are not matched.
        oDirectorySearcher.Filter = "(|(&(objectClass=group)(objectCategory=group)(samAccountName=" & oFilterAccountName & "))(&(objectClass=user)(objectCategory=person)(samAccountName=" & oFilterAccountName & ")))"

        Dim oSearchResultCollection As DirectoryServices.SearchResultCollection = Nothing
        Dim oAccount As DirectoryServices.DirectoryEntry = Nothing
        Try
            oSearchResultCollection = oDirectorySearcher.FindAll
            If oSearchResultCollection.Count = 0 Then Throw New ApplicationException("The Account """ & AccountPath & """ could not be found")

            ' have now found the account
            oAccount = oSearchResultCollection(0).GetDirectoryEntry
            ' determine if the object should be added or removed
            If Not oADSIGroup.IsMember(oAccount.Path) AndAlso Action = AddRemoveAction.Add Then
                ' the account is not a member of the group and it must be added
                oADSIGroup.Add(oAccount.Path)
            End If
            ' As with the add above, the IsMember check turns removing a non-member into a no-op, so
            ' repeated runs give the same membership.
            If oADSIGroup.IsMember(oAccount.Path) AndAlso Action = AddRemoveAction.Remove Then
                ' the account is a member of the group and it must be removed
                oADSIGroup.Remove(oAccount.Path)
            End If
        Finally
            If oAccount IsNot Nothing Then oAccount.Dispose()
            If oSearchResultCollection IsNot Nothing Then oSearchResultCollection.Dispose()
            oDirectorySearcher.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Escapes each character on its own, so backslashes added here are never escaped again. For
    ''' example, "R&amp;D (UK)*" becomes "R&amp;D \28UK\29\2a". Nothing gives an empty string.
    ''' </summary>
    Private Shared Function EscapeLdapFilterValue(ByVal Value As String) As String
        ' escape the characters that have a special meaning in an LDAP search filter
        If Value Is Nothing Then Return ""
        Dim oBuilder As New System.Text.StringBuilder()
        For Each c As Char In Value
            Select Case c
                Case "\"c
                    oBuilder.Append("\5c")
                Case "*"c
                    oBuilder.Append("\2a")
                Case "("c
                    oBuilder.Append("\28")
                Case ")"c
                    oBuilder.Append("\29")
                Case ChrW(0)
                    oBuilder.Append("\00")
                Case Else
                    oBuilder.Append(c)
            End Select
        Next
        Return oBuilder.ToString()
    End Function

#End Region

#Region " Edit Property and Edit Property Update "

    ''' <summary>
    ''' Callers make several edits and then commit once afterwards.
    ''' </summary>
    Private Sub EditProperty(ByVal AttributeName As String, ByVal NewValue As String)
        ' call Edit property with the commit immediately set to false
        EditProperty(AttributeName, NewValue, False)
    End Sub
    Private Sub EditProperty(ByVal AttributeName As String, ByVal NewValue As String, ByVal CommitImmediately As Boolean)
        ' method used to edit the property
        Try
            ' "<NOT SET>" leaves the attribute unchanged, while "<CLEAR>" and an empty value both
            ' remove it.
            If NewValue = "<NOT SET>" Then Exit Sub
            If NewValue = "<CLEAR>" Then NewValue = ""

            If NewValue = "" Then
                ' clear the property
                oNewGroupEntry.Properties(AttributeName).Clear()
            Else
                ' set the property
                oNewGroupEntry.Properties(AttributeName).Value = NewValue
            End If

            If CommitImmediately Then
                oNewGroupEntry.CommitChanges()
            End If
        Catch ex As Exception
            Throw New ApplicationException("Could not commit the setting for Active Directory Property: " & AttributeName & " to " & NewValue & " - " & ex.Message)
        End Try
    End Sub

#End Region

End Class

#End Region
