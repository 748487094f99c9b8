''' <summary>
''' Holds named automation profiles, each bundling its tasks, variables, note templates and access
''' rules. The collection rejects blank names and names that differ only in case from an existing
''' one whenever a profile is inserted, and lookup by name throws instead of returning Nothing. A
''' profile decides whether the current thread principal may use it by checking administrator
''' membership first and then walking its access entries. It answers variable usage, renaming and
''' readiness questions by delegating to each of its tasks in turn.
''' </summary>
<Serializable()> _
Public Class AutomationProfilesCollection
    Inherits System.Collections.ObjectModel.Collection(Of AutomationProfile)

    ''' <summary>
    ''' Builds the profile and stores it through the base Add, which still runs the InsertItem
    ''' checks below, so a duplicate or blank name throws before anything is stored.
    ''' </summary>
    Public Overloads Function Add(ByVal ProfileName As String) As AutomationProfile

        Dim NewProfile As New AutomationProfile(ProfileName)
        MyBase.Add(NewProfile)
        Return NewProfile

    End Function


    ''' <summary>
    ''' Unlike the other FindByName methods here, a miss throws ApplicationException instead of
    ''' returning Nothing, so callers that only test for existence must catch it.
    ''' </summary>
    Public Function FindByName(ByVal ProfileName As String) As AutomationProfile

        For Each item As AutomationProfile In Items
            If item.ProfileName.ToLower = ProfileName.ToLower Then Return item
        Next

        Throw New ApplicationException("The specified Profile: " & ProfileName & " does not exist")

    End Function

    ''' <summary>
    ''' Collection(Of T) sends both Add and Insert through this override, so the name rules apply to
    ''' every insertion; renaming a stored profile through the ProfileName setter is not checked
    ''' here.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Int32, ByVal item As AutomationProfile)

        For Each ExistingItem As AutomationProfile In Items
            If ExistingItem.ProfileName.ToLower = item.ProfileName.ToLower Then
                Throw New ApplicationException("The specified Automation Profile already exists within the collection")
            End If
        Next

        If item.ProfileName = "" Then Throw New ApplicationException("The name of the AutomationProfile cannot be blank")

        MyBase.InsertItem(index, item)

    End Sub

End Class


<Serializable()> _
Public Class AutomationProfile

    Private _ProfileName As String = ""
    Private _AutomationVariables As New AutomationVariablesCollection
    Public AutomationTasks As New AutomationTasks
    Public ProfileDescription As String = ""
    Public SingleAutomationNotes As String = ""
    Public MassAutomationNotes As String = ""
    Public SingleTaskCompleteSuccessNotes As String = "The Automation Task [$AutomationProfileName] Succeeded at [$AutomationTime]."
    Public SingleTaskCompleteFailureNotes As String = "The Automation Task failed. Please review the Audit Logs for more information."
    Public AccessControl As New AccessControlConfiguration

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns through the ProfileName property because the parameter name shadows the backing
    ''' field, so writing _ProfileName here would only change the parameter.
    ''' </summary>
    Public Sub New(ByVal _ProfileName As String)
        ProfileName = _ProfileName
    End Sub

    Public Property ProfileName() As String
        Get
            Return _ProfileName
        End Get
        Set(ByVal value As String)
            _ProfileName = value
        End Set
    End Property

    Public ReadOnly Property AutomationVariables() As AutomationVariablesCollection
        Get
            Return _AutomationVariables
        End Get
    End Property

    ''' <summary>
    ''' Administrator membership, when AllowXIAAdmins is True, grants access at once. After that,
    ''' entries are checked in list order: a Deny match returns False immediately, while an Allow
    ''' match only sets a flag. For entries [Allow Staff, Deny Temps], a user in both roles is
    ''' refused; with no entries and no administrator match, the result is False.
    ''' </summary>
    Public ReadOnly Property CurrentUserPermitted() As Boolean
        Get

            AutomationConfiguration.TraceEvent("Checking User Permissions for Account " & System.Threading.Thread.CurrentPrincipal.Identity.Name & " to access Profile: " & ProfileName)

            Dim PermitAccess As Boolean = False

            If AccessControl.AllowXIAAdmins = True Then
                Dim tmpSID As New Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.BuiltinAdministratorsSid, Nothing)
                ' DirectCast sits outside the Try below, so a thread principal that is not a
                ' WindowsPrincipal raises InvalidCastException to the caller whatever
                ' DenyIfUnresolved says.
                Dim tmpPrincipal As Security.Principal.WindowsPrincipal = DirectCast(System.Threading.Thread.CurrentPrincipal, Security.Principal.WindowsPrincipal)
                If tmpPrincipal.IsInRole(tmpSID) Then
                    AutomationConfiguration.TraceEvent("Determined the user is a member of the BUILTIN\Administrators group granting access")
                    Return True
                End If
                AutomationConfiguration.TraceEvent("Determined the user is NOT a member of the BUILTIN\Administrators group")
            End If

            For Each entry As AccessControlEntry In AccessControl.AccessControlEntries

                Try

                    AutomationConfiguration.TraceEvent("Checking user is in Role: " & entry.AccountName & " for Access Control Type: " & entry.AccessType.ToString())

                    If entry.AccessType = AccessType.Deny Then
                        If My.User.IsInRole(entry.AccountName) Then
                            AutomationConfiguration.TraceEvent("Denying access to Account as this user is a member of the Role " & entry.AccountName & " which is configured for DENY on this AutomationProfile")
                            Return False
                        Else
                            AutomationConfiguration.TraceEvent("...not in role")
                        End If
                    End If

                    If entry.AccessType = AccessType.Allow Then
                        If My.User.IsInRole(entry.AccountName) Then
                            PermitAccess = True
                            AutomationConfiguration.TraceEvent("...User is in Role")
                        Else
                            AutomationConfiguration.TraceEvent("...User is not in Role")
                        End If
                    End If

                Catch ex As Exception

                    AutomationConfiguration.TraceEvent("Determined exception when checking user Role Membership: " & ex.Message)

                    If AccessControl.DenyIfUnresolved = True Then
                        Throw New ApplicationException("XIA could not confirm that you have permission to view this AutomationProfile: " & ex.Message & " - this is due to the Access Control configuration on the AutomationProfile " & ProfileName & " with Account Name " & entry.AccountName)
                    End If

                End Try

            Next

            AutomationConfiguration.TraceEvent("Role Check Complete - Access Granted: " & PermitAccess)
            Return PermitAccess
        End Get
    End Property

    ''' <summary>
    ''' Returns one label per task whose IsContainingVariable reports the name; a task called Notify
    ''' yields "Notify [Automation Task]", and an empty collection means no task uses the variable.
    ''' </summary>
    Public Function VariableUsage(ByVal VariableName As String) As ObjectModel.Collection(Of String)
        Dim ReturnValue As New ObjectModel.Collection(Of String)
        For Each Task As AutomationTask In AutomationTasks
            If Task.IsContainingVariable(VariableName) Then
                ReturnValue.Add(Task.TaskName & " " & "[Automation Task]")
            End If
        Next
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Passes True to each task, treating the replacement as another variable name.
    ''' </summary>
    Public Sub ReplaceVariableUsage(ByVal VariableName As String, ByVal NewVariableName As String)
        For Each Task As AutomationTask In AutomationTasks
            Task.ReplaceVariableUsage(VariableName, NewVariableName, True)
        Next
    End Sub

    Public Sub ReplaceVariableUsage(ByVal VariableName As String, ByVal NewVariableName As String, ByVal NewValueIsVariable As Boolean)
        For Each Task As AutomationTask In AutomationTasks
            Task.ReplaceVariableUsage(VariableName, NewVariableName, NewValueIsVariable)
        Next
    End Sub

    ''' <summary>
    ''' Disabled tasks are ignored, so a profile with no tasks, or only disabled ones, counts as
    ''' configured.
    ''' </summary>
    Public Function IsConfigured() As Boolean
        For Each Task As AutomationTask In Me.AutomationTasks
            If Task.TaskEnabled = True Then
                If Task.IsConfigured() = False Then Return False
            End If
        Next
        Return True
    End Function

End Class
