''' <summary>
''' Represents the Account Create / Update Automation Task
''' </summary>
<Serializable()> _
Public Class AccountCreateTask
    Inherits AutomationTask

#Region "Constructor"

    ''' <summary>
    ''' Creates a new AccountCreateTask
    ''' </summary>
    Public Sub New()
        ' Setting TaskName here means the base reflection check on TaskName passes whenever a
        ' caller uses an ExcludeProperties overload.
        MyBase.New("Account Creation / Update Task")
    End Sub


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Determines if the Account Creation Task is Configured, that is ready to go
    ''' </summary>
    ''' <returns>True if all Required Fields have been populated</returns>
    ''' <remarks>This Function checks that all required fields contain data,
    ''' it does not probe for the Account's existance.</remarks>
    Public Overrides Function IsConfigured() As Boolean

        ' Check for Account LDAP Path
        If AccountConfiguration.Account.LDAPPath = "" Then Return False

        ' Check the LDAP String
        If Not AccountConfiguration.Account.LDAPPath.ToLower.StartsWith("ldap://") Then Return False

        ' Make sure that there is at least one Logon Name
        If AccountConfiguration.Account.AccountLogonNames.Count = 0 Then Return False


        ' Make sure all Logon Names have actually been filled in
        Dim oLogonName As AccountLogonName
        For Each oLogonName In AccountConfiguration.Account.AccountLogonNames
            ' Only an empty string fails this check. A name made of spaces, or a placeholder
            ' such as "[X]", counts as filled in.
            If oLogonName.LogonName = "" Then Return False
        Next


        ' If we are here, then we are ready to go!
        Return True

    End Function

#End Region

#Region "Serialised Properties"

    ''' <summary>
    ''' Indicates that if an Account Already Exists, the account should be 
    ''' updated with the details as sepecified on this task
    ''' </summary>
    Public UpdateExistingAccount As Boolean = False

    ''' <summary>
    ''' Throw an exception if an account that is being created already exists in LDAP
    ''' </summary>
    Public ThrowExceptionIfAccountExists As Boolean = False

    ''' <summary>
    ''' Indicates that if an Account already exists but is in the wrong path, it should be
    ''' moved to the correct one as defined in the task details
    ''' </summary>
    Public MoveExistingAccount As Boolean = False

    ''' <summary>
    ''' The Account Configuration to be applied
    ''' </summary>
    Public AccountConfiguration As New AccountConfiguration

    ''' <summary>
    ''' Collection of Custom Directory Attributes to be populated and committed
    ''' </summary>
    Public CustomDirectoryAttributes As New CustomDirectoryAttributesCollection

    ''' <summary>
    ''' Tells the Server to commit changes immediatly or not
    ''' </summary>
    Public CommitImmediately As Boolean = False

    ''' <summary>
    ''' Variable Output for the Task
    ''' </summary>
    Public VariableOutput As New VariableOutput

    ''' <summary>
    ''' Wait for AD Replication Before Completing Task
    ''' </summary>
    Public ReplicateActiveDirectory As Boolean = False

#End Region

End Class

''' <summary>
''' Represents the Account Create Variable Output
''' </summary>
<Serializable()> _
Public Class VariableOutput
    Inherits XIAOutputSubClass

    ''' <summary>
    ''' Variable Name to Hold the Account Name
    ''' </summary>
    Public AccountNameVariable As String = ""

    ''' <summary>
    ''' Variable Name to Hold The Account's Logon Name
    ''' </summary>
    Public UserNameVariable As String = ""

End Class

#Region "Sub Classes"

''' <summary>
''' Represents an Account Configuration
''' </summary>
<Serializable()> _
Public Class AccountConfiguration
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Address Settings
    ''' </summary>
    Public Address As New AddressSettings

    ''' <summary>
    ''' General Account Settings
    ''' </summary>
    Public General As New GeneralSettings

    ''' <summary>
    ''' Account Settings
    ''' </summary>
    Public Account As New AccountSettings

    ''' <summary>
    ''' Profile Settings
    ''' </summary>
    Public Profile As New ProfileSettings

    ''' <summary>
    ''' Telephone Settings
    ''' </summary>
    Public Telephone As New TelephoneSettings

    ''' <summary>
    ''' Organisational Details
    ''' </summary>
    Public Organisation As New OrganisationSettings

    ''' <summary>
    ''' Remote Control Settings
    ''' </summary>
    Public RemoteControl As New RemoteControlSettings

    ''' <summary>
    ''' Terminal Services Profile Path
    ''' </summary>
    Public TerminalServicesProfile As New TerminalServicesProfileSettings

End Class


''' <summary>
''' Represents Address Settings for an Account
''' </summary>
<Serializable()> _
Public Class AddressSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Account's Street Address
    ''' </summary>
    Public Street As String = ""

    ''' <summary>
    ''' Account's PO Box
    ''' </summary>
    Public POBox As String = ""

    ''' <summary>
    ''' Account's City
    ''' </summary>
    Public City As String = ""

    ''' <summary>
    ''' Account's State or Province
    ''' </summary>
    Public StateProvince As String = ""

    ''' <summary>
    ''' Account's ZIP or Post Code
    ''' </summary>
    Public ZIPPostCode As String = ""

    ''' <summary>
    ''' Account's Country or Region
    ''' </summary>
    Public CountryRegion As String = ""

End Class

''' <summary>
''' Represents General Account Settings
''' </summary>
<Serializable()> _
Public Class GeneralSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Users First Name
    ''' </summary>
    Public FirstName As String = ""

    ''' <summary>
    ''' Users Initials
    ''' </summary>
    Public Initials As String = ""

    ''' <summary>
    ''' Users Surname
    ''' </summary>
    Public Surname As String = ""

    ''' <summary>
    ''' Account's Display Name
    ''' </summary>
    Public DisplayName As String = ""

    ''' <summary>
    ''' Account's Description
    ''' </summary>
    Public Description As String = ""

    ''' <summary>
    ''' Account's Office
    ''' </summary>
    Public Office As String = ""

    ''' <summary>
    ''' Account's Telephone Number
    ''' </summary>
    Public TelephoneNumber As String = ""

    ''' <summary>
    ''' Account's EMail Address
    ''' </summary>
    Public EMail As String = ""

    ''' <summary>
    ''' Account's Web Page
    ''' </summary>
    Public WebPage As String = ""

End Class

''' <summary>
''' Represents an Account Settings
''' </summary>
<Serializable()> _
Public Class AccountSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Account's Organisational Unit
    ''' </summary>
    Public LDAPPath As String = ""

    ''' <summary>
    ''' Logon names to assign to this Account
    ''' </summary>
    Public AccountLogonNames As New AccountLogonNames

    ''' <summary>
    ''' Account's CN 
    ''' </summary>
    Public AccountCN As String = ""

    ''' <summary>
    ''' Password for the Account
    ''' </summary>
    Public Password As String = ""

    ''' <summary>
    ''' This flag is Boolean, so the variable search and replace routines and the base
    ''' IsConfigured string check all ignore it. The String-typed flags below, such as
    ''' MustChangePassword with its default of "True", are searched and can hold bracketed
    ''' variables.
    ''' </summary>
    Public SetPasswordOnUpdateExisting As Boolean = False

    ''' <summary>
    ''' Indicates if the Account must Change it's Password on Next Logon
    ''' </summary>
    Public MustChangePassword As String = "True"

    ''' <summary>
    ''' Indicates that the Account Password cannot be changed
    ''' </summary>
    Public CannotChangePassword As String = "False"

    ''' <summary>
    ''' Indicates if the Account Password never expires
    ''' </summary>
    Public PasswordNeverExpires As String = "False"

    ''' <summary>
    ''' Indicates if the account is disabled
    ''' </summary>
    Public AccountDisabled As String = "False"

    ''' <summary>
    ''' Date that the Account Expires
    ''' </summary>
    Public AccountExpiryDate As String = ""

End Class

''' <summary>
''' Represents an Account's Profile Settings
''' </summary>
<Serializable()> _
Public Class ProfileSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Account's Profile Path
    ''' </summary>
    Public ProfilePath As String = ""

    ''' <summary>
    ''' Account's Login Script
    ''' </summary>
    Public LoginScript As String = ""

    ''' <summary>
    ''' Account's Home Folder Path
    ''' </summary>
    Public HomeFolderPath As String = ""

    ''' <summary>
    ''' Account's Home Folder Drive Letter
    ''' </summary>
    Public ConnectDriveLetter As String = ""

    ''' <summary>
    ''' Account's Home Folder Connected to Path
    ''' </summary>
    Public ConnectDriveTo As String = ""

End Class

''' <summary>
''' Represents an Account's Telephone Settings
''' </summary>
<Serializable()> _
Public Class TelephoneSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Account's Home Telephone Number
    ''' </summary>
    Public Home As String = ""

    ''' <summary>
    ''' Account's Pager Number
    ''' </summary>
    Public Pager As String = ""

    ''' <summary>
    ''' Account's Mobile Number
    ''' </summary>
    Public Mobile As String = ""

    ''' <summary>
    ''' Account's FAX Number
    ''' </summary>
    Public Fax As String = ""

    ''' <summary>
    ''' Account's IPPhone Number
    ''' </summary>
    Public IPPhone As String = ""

    ''' <summary>
    ''' Account's Notes
    ''' </summary>
    Public Notes As String = ""

End Class

''' <summary>
''' Represents an Account's Organisational Settings
''' </summary>
<Serializable()> _
Public Class OrganisationSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Account Title
    ''' </summary>
    Public Title As String = ""

    ''' <summary>
    ''' Account Department
    ''' </summary>
    Public Department As String = ""

    ''' <summary>
    ''' Account Company
    ''' </summary>
    Public Company As String = ""

    ''' <summary>
    ''' Account Manager
    ''' </summary>
    Public Manager As String = ""

End Class

''' <summary>
''' Represents an Account's Remote Control Settings
''' </summary>
<Serializable()> _
Public Class RemoteControlSettings
    Inherits XIAConfigurationSubClass

    ''' <summary>
    ''' Indicates if Remote Control is Enabled
    ''' </summary>
    Public EnableRemoteControl As String = ""

    ''' <summary>
    ''' Indicates if Remote Control requires permission from the 
    ''' user being controlled
    ''' </summary>
    Public RequirePermission As String = ""

    ''' <summary>
    ''' Indicates if remote control should allow interactive control
    ''' </summary>
    Public AllowInteract As String = ""

End Class

#End Region
