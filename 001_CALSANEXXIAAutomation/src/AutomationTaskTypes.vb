' Defines the serializable settings for each kind of automation task, plus the permission and
' logon-name records those tasks carry. Every task class's parameterless constructor passes a
' default task name to the AutomationTask base constructor. Most task classes override
' IsConfigured with the minimum fields needed before running, and some defer to the base check.
' Permission collections look entries up by account name ignoring case, do nothing when removing a
' missing name, and clone through AutomationConfiguration.CloneObject. System.IO is imported for
' the Path call in the plug-in check.
Imports System.IO

<Serializable()> _
Public Class TerminalServicesProfileSettings
    Inherits XIAConfigurationSubClass

    Public TSProfilePath As String = ""
    Public TSLocalPath As String = ""
    Public TSConnectDrive As String = ""
    Public TSConnectDriveTo As String = ""
    Public TSDenyPermission As String = ""

End Class

<Serializable()> _
Public Class AccountLogonName

    Public LogonName As String = ""
    Public UPNLogonName As String = ""

End Class

<Serializable()> _
Public Class AccountLogonNames
    Inherits ObjectModel.Collection(Of AccountLogonName)

    ''' <summary>
    ''' Wraps both names in a new entry without any duplicate or blank check, so repeated calls
    ''' store repeated entries.
    ''' </summary>
    Public Overloads Sub Add(ByVal LogonName As String, ByVal UPNLogonName As String)

        Dim NewLogonName As New AccountLogonName
        NewLogonName.LogonName = LogonName
        NewLogonName.UPNLogonName = UPNLogonName

        MyBase.Add(NewLogonName)

    End Sub

End Class

<Serializable()> _
Public Class ApplicationTask
    Inherits AutomationTask

    Public ApplicationEXEPath As String = ""
    Public ApplicationWorkingDirectory As String = ""
    Public CommandLineArguments As String = ""
    Public WaitForCompletion As Boolean = True
    Public TimeOutSeconds As Integer = 60

    Public Sub New()
        MyBase.New("Execute Application")
    End Sub

    Public Sub New(ByVal TaskName As String)
        MyBase.New(TaskName)
    End Sub

    ''' <summary>
    ''' Requires both the executable path and the working directory; command-line arguments may stay
    ''' empty, and the base check is not consulted.
    ''' </summary>
    Public Overrides Function IsConfigured() As Boolean
        If ApplicationEXEPath = "" Then Return False
        If ApplicationWorkingDirectory = "" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class DirectoryMoveTask
    Inherits AutomationTask

    Public SourceFileServer As String = ""
    Public SourceDirectoryPath As String = ""
    Public DestinationFileServer As String = ""
    Public DestinationDirectoryPath As String = ""
    Public OverwriteExistingDestination As Boolean = False
    Public Action As DirectoryMoveTaskAction = DirectoryMoveTaskAction.CopyDirectory

    Public Sub New()
        MyBase.New("Copy / Move Directory")
    End Sub

    ''' <summary>
    ''' Fills the four location fields only; Action keeps its CopyDirectory default and overwriting
    ''' stays off.
    ''' </summary>
    Public Sub New(ByVal SourceFileServer As String, ByVal SourceDirectoryPath As String, ByVal DestinationFileServer As String, ByVal DestinationDirectoryPath As String)
        MyBase.new("Copy / Move Directory")
        Me.SourceFileServer = SourceFileServer
        Me.SourceDirectoryPath = SourceDirectoryPath
        Me.DestinationFileServer = DestinationFileServer
        Me.DestinationDirectoryPath = DestinationDirectoryPath
    End Sub

    ''' <summary>
    ''' Adds no rule of its own, so readiness here is exactly the base check.
    ''' </summary>
    Public Overrides Function IsConfigured() As Boolean
        Return MyBase.IsConfigured()
    End Function
End Class

<Serializable()> _
Public Class DirectoryTask
    Inherits AutomationTask

    Public FileServer As String = ""
    Public DirectoryPath As String = ""
    Public UpdateExistingDirectory As Boolean = False
    Public ShareDirectoryAction As ShareDirectoryAction = ShareDirectoryAction.DoNotShare
    Public ShareName As String = ""
    Public ShareDescription As String = ""
    Public XIATakeOwnership As Boolean = False
    Public InheritXIAOwnership As Boolean = False
    Public InheritNTFSPermissions As Boolean = True
    Public ReplaceNTFSPermissionsOnChild As Boolean = False

    Public NTFSPermissions As New NTFSPermissionsCollection
    Public SharePermissions As New SharePermissionsCollection
    Public AllowMaximum As Boolean = True
    Public MaximumAllowed As Integer = 1

    Public Sub New()
        MyBase.New("Create / Update Directory")
    End Sub

    Public Sub New(ByVal FileServer As String, ByVal DirectoryPath As String)
        MyBase.New("Create / Update Directory")
        Me.FileServer = FileServer
        Me.DirectoryPath = DirectoryPath
    End Sub

    ''' <summary>
    ''' Runs the base check with SHARENAME and SHAREDESCRIPTION excluded, then requires ShareName
    ''' only for CreateShare. An empty ShareName therefore fails with CreateShare but passes with
    ''' DoNotShare, provided the base check passes.
    ''' </summary>
    Public Overrides Function IsConfigured() As Boolean

        Dim ExcludeProperties As New Specialized.StringCollection
        ExcludeProperties.AddRange(New String() {"SHARENAME", "SHAREDESCRIPTION"})

        Dim Result As Boolean = MyBase.IsConfigured(ExcludeProperties)
        If Result = False Then Return False

        If Me.ShareDirectoryAction = ShareDirectoryAction.CreateShare Then
            If ShareName = "" Then Return False
        End If

        Return True

    End Function

End Class

<Serializable()> _
Public Class SharePermissionsCollection
    Inherits System.Collections.ObjectModel.Collection(Of SharePermission)

    Public Sub New()

    End Sub

    ''' <summary>
    ''' With True the collection starts with one Everyone entry that allows Read only, while Change
    ''' and FullControl keep both flags False; the parameterless constructor starts empty.
    ''' </summary>
    Public Sub New(ByVal CreateEveryone As Boolean)
        If CreateEveryone Then
            Dim EveryonePermission As New SharePermission("Everyone")
            EveryonePermission.Read.Allow = True
            Me.Add(EveryonePermission)
        End If
    End Sub

    Public Function FindByName(ByVal AccountName As String) As SharePermission
        ' Lower-cases both sides, so "everyone" finds the Everyone entry seeded above; the first
        ' match wins and Nothing means no entry.
        For Each item As SharePermission In Items
            If item.AccountName.ToLower = AccountName.ToLower Then Return item
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A missing name is ignored here, unlike AccessControlEntryCollection.RemoveByName, which
    ''' throws.
    ''' </summary>
    Public Sub RemoveByName(ByVal AccountName As String)
        Dim FoundPermission As SharePermission = FindByName(AccountName)
        If FoundPermission Is Nothing = False Then Me.Remove(FoundPermission)
    End Sub

    Public Function Clone() As SharePermissionsCollection
        Return AutomationConfiguration.CloneObject(Me)
    End Function


End Class

<Serializable()> _
Public Class SharePermission
    Implements ICloneable

    Public AccountName As String = ""
    Public FullControl As New AccessControl
    Public Change As New AccessControl
    Public Read As New AccessControl

    Public Sub New()
    End Sub

    Public Sub New(ByVal AccountName As String)
        Me.AccountName = AccountName
    End Sub

    ''' <summary>
    ''' ICloneable fixes the return type as Object, so callers must cast the result back to
    ''' SharePermission.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return AutomationConfiguration.CloneObject(Me)
    End Function

End Class

''' <summary>
''' Allow and Deny are independent flags, both False by default, so a permission can carry neither,
''' either or both.
''' </summary>
<Serializable()> _
Public Class AccessControl
    Public Allow As Boolean
    Public Deny As Boolean
End Class

<Serializable()> _
Public Class NTFSPermissionsCollection
    Inherits System.Collections.ObjectModel.Collection(Of NTFSPermission)

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Uses the same case-ignoring, first-match rule as the share permission lookup.
    ''' </summary>
    Public Function FindByName(ByVal AccountName As String) As NTFSPermission
        For Each item As NTFSPermission In Items
            If item.AccountName.ToLower = AccountName.ToLower Then Return item
        Next
        Return Nothing
    End Function

    Public Sub RemoveByName(ByVal AccountName As String)
        Dim FoundPermission As NTFSPermission = FindByName(AccountName)
        If FoundPermission Is Nothing = False Then Me.Remove(FoundPermission)
    End Sub

    Public Function Clone() As NTFSPermissionsCollection
        Return AutomationConfiguration.CloneObject(Me)
    End Function
End Class

<Serializable()> _
Public Class NTFSPermission
    Implements ICloneable

    Public AccountName As String = ""

    Public FullControl As New AccessControl
    Public Modify As New AccessControl
    Public ReadAndExecute As New AccessControl
    Public Read As New AccessControl
    Public Write As New AccessControl
    Public SpecialPermissions As New AccessControl

    Public Sub New()
    End Sub

    Public Sub New(ByVal AccountName As String)
        Me.AccountName = AccountName
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return AutomationConfiguration.CloneObject(Me)
    End Function
End Class

''' <summary>
''' EmailTask has no IsConfigured override, so recipients, subject and body are left to the base
''' check.
''' </summary>
<Serializable()> _
Public Class EmailTask
    Inherits AutomationTask

    Public EmailTo As New ObjectModel.Collection(Of String)
    Public EmailCC As New ObjectModel.Collection(Of String)
    Public EmailBCC As New ObjectModel.Collection(Of String)
    Public Subject As String = ""
    Public MessageBody As String = ""

    Public Sub New()
        MyBase.New("Send Email")
    End Sub

    ''' <summary>
    ''' No base constructor is named, so the parameterless AutomationTask constructor runs
    ''' implicitly before TaskName is assigned.
    ''' </summary>
    Public Sub New(ByVal TaskName As String)
        Me.TaskName = TaskName
    End Sub

End Class

<Serializable()> _
Public Class GroupCreateTask
    Inherits AutomationTask

    Public LDAPPath As String = ""
    Public GroupName As String = ""
    Public UpdateExistingGroup As Boolean = False
    Public UpdateExistingGroupScope As Boolean = False
    Public MoveExistingGroup As Boolean = False
    Public GroupScope As GroupScope
    Public Description As String = ""
    Public Notes As String = ""
    Public ClearGroupMembership As Boolean = False
    Public AddAccountsToGroup As New StringObjectCollection
    Public RemoveAccountsFromGroup As New StringObjectCollection

    Public Sub New()
        MyBase.New("Create / Update Group")
    End Sub
    Public Sub New(ByVal GroupName As String, ByVal LDAPPath As String)
        MyBase.New("Create / Update Group")
        Me.GroupName = GroupName
        Me.LDAPPath = LDAPPath
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        If LDAPPath = "" Then Return False
        If LDAPPath.Length < 7 OrElse LDAPPath.Substring(0, 7).ToLower <> "ldap://" Then Return False
        If GroupName = "" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class MailboxEnableTask
    Inherits AutomationTask

    Public ExchangeAccountName As String = ""
    Public ActiveDirectoryDomain As String = ""
    Public ExchangeOrganisation As String = ""
    Public ExchangeAdminGroup As String = ""
    Public ExchangeServer As String = ""
    Public ExchangeStorageGroup As String = ""
    Public ExchangeMailboxStore As String = ""
    Public ExchangeMode As ExchangeVersion

    Public Sub New()
        MyBase.New("Mailbox Enable Account")
    End Sub

    Public Sub New(ByVal Description As String)
        MyBase.new(Description)
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        Return MyBase.IsConfigured()
    End Function


End Class

<Serializable()> _
Public Class OUCreateTask
    Inherits AutomationTask

    Public LDAPPath As String = ""
    Public OUName As String = ""
    Public Description As String = ""
    Public Street As String = ""
    Public UpdateExisting As Boolean = False
    Public City As String = ""
    Public StateProvince As String = ""
    Public ZIPPostalCode As String = ""
    Public CountryRegion As String = ""
    Public CountryRegionCode As String = ""
    Public CommitImmediately As Boolean = False
    Public CustomDirectoryAttributes As New CustomDirectoryAttributesCollection

    Public Sub New()
        MyBase.New("Create / Update Organisational Unit")
    End Sub

    Public Sub New(ByVal LDAPPath As String)
        MyBase.New("Create / Update Organisational Unit")
        Me.LDAPPath = LDAPPath
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        If LDAPPath = "" Then Return False
        If LDAPPath.Length < 7 OrElse LDAPPath.Substring(0, 7).ToLower <> "ldap://" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class PasswordResetTask
    Inherits AutomationTask

    Public AccountName As String = ""
    Public Password As String = ""
    ''' <summary>
    ''' Held as text with the default "False" rather than as a Boolean, and IsConfigured below does
    ''' not examine it.
    ''' </summary>
    Public UnlockAccount As String = "False"

    Public Sub New()
        MyBase.New("Reset a Password")
    End Sub

    ''' <summary>
    ''' Both account name and password must be non-empty.
    ''' </summary>
    Public Overrides Function IsConfigured() As Boolean
        If AccountName = "" Then Return False
        If Password = "" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class PauseTask
    Inherits AutomationTask

    Public PauseDuration As Integer = 1000

    Public Sub New()
        MyBase.New("Pause Task")
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        ' Only zero fails, so a negative duration counts as configured, and the default 1000
        ' passes.
        Return (PauseDuration <> 0)
    End Function

End Class

<Serializable()> _
Public Class PlugInTask
    Inherits AutomationTask

    Public PlugInName As String = ""

    Public Sub New()
        MyBase.New("Executes a XIA Automation PlugIn")
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        If PlugInName = "" Then Return False
        ' GetExtension returns the final dotted suffix, so "Reports.Export.dll" yields ".dll" and
        ' passes, while a name with no extension yields an empty string and fails.
        If Path.GetExtension(PlugInName) <> ".dll" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class VariableSetTask
    Inherits AutomationTask

    Public SetValue As String = ""
    Public VariableUpdate As New VariableUpdate

    Public Sub New()
        MyBase.New("Modify a Variable (Set to another value)")
    End Sub

    Public Sub New(ByVal VariableToModify As String, ByVal SetValue As String)
        MyBase.New("Modify a Variable (Set to another value)")
        ' The target variable name lives in VariableUpdate, not on the task itself.
        VariableUpdate.VariableName = VariableToModify
        Me.SetValue = SetValue
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        If VariableUpdate.VariableName = "" Then Return False
        ' An empty SetValue counts as unconfigured, so this task cannot set a variable to an empty
        ' string.
        If SetValue = "" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class VariableSubStringTask
    Inherits AutomationTask

    Public Start As Integer
    Public Length As Integer
    Public VariableUpdate As New VariableUpdate

    Public Sub New()
        MyBase.New("Modify a Variable (Substring)")
    End Sub

    Public Sub New(ByVal VariableToModify As String, ByVal Start As Integer, ByVal Length As Integer)
        MyBase.New("Modify a Variable (Substring)")

        VariableUpdate.VariableName = VariableToModify
        Me.Start = Start
        Me.Length = Length
    End Sub

    Public Overrides Function IsConfigured() As Boolean
        ' Only the variable name is required; Start and Length are not range-checked here and both
        ' default to 0.
        If VariableUpdate.VariableName = "" Then Return False
        Return True
    End Function

End Class

<Serializable()> _
Public Class VariableUpdate
    Inherits XIAOutputSubClass

    Public VariableName As String = ""

End Class
