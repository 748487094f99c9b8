' Gathers server information for display, and loads and saves general settings in the
' application's web.config appSettings. XIAServerInformation fills itself in its constructor from
' the running assembly, the machine and the current request, and lists two library versions as
' DLLInformation items. XIAServerConfiguration opens the configuration once. LoadConfiguration
' copies four appSettings keys into its XIAGeneralSettings, and SaveConfiguration writes them back
' and commits through UpdateWebConfig, which also refreshes the cached section. IsXIAAdmin answers
' from the thread's Windows principal.
Option Explicit On 

Imports System.Xml.Serialization

Imports System.Web.Configuration
Imports System.Configuration

Imports System.Threading
Imports System.Security.Principal

Public Class XIAServerInformation
    Public XIAServerVersion As String
    Public ServerName As String
    Public ConnectedUser As String
    Public MinimumClientVersion As String

    Public InstalledDLLs As ArrayList = New ArrayList

    Public Sub New()
        ' The version is read from the assembly that contains this code.
        XIAServerVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

        ' For now, the Minumum Version required is 1.2.1.0
        MinimumClientVersion = "1.2.1.0"

        ServerName = My.Computer.Name
        ' This needs a current HTTP request; outside one, HttpContext.Current is Nothing and
        ' construction fails.
        ConnectedUser = System.Web.HttpContext.Current.User.Identity.Name

        ' Each entry pairs a library name with the version that library reports about itself.
        InstalledDLLs.Add(New DLLInformation("Calsanex.XIA.Automation", CALSANEX.XIA.Automation.AutomationConfiguration.Version))
        InstalledDLLs.Add(New DLLInformation("Calsanex.XIA.Web.Controls", CALSANEX.XIA.Web.Controls.XIAControl.Version))

    End Sub


End Class

<Serializable()> Public Class DLLInformation
    Public DLLName As String
    Public DLLVersion As String

    Public Sub New()

    End Sub

    Public Sub New(ByVal DLLName As String, ByVal DLLVersion As String)
        Me.DLLName = DLLName
        Me.DLLVersion = DLLVersion
    End Sub
End Class

''' -----------------------------------------------------------------------------
''' <summary>
''' Contains functions to load and save the XIAServer Configuration settings
''' </summary>
''' -----------------------------------------------------------------------------
<Serializable()> Public Class XIAServerConfiguration

    ''' <summary>
    ''' It is opened once per instance; LoadConfiguration reads from it and UpdateWebConfig saves
    ''' it.
    ''' </summary>
    Private oConfiguration As System.Configuration.Configuration

    Public XIAGeneralSettings As New XIAGeneralSettings

    Public Sub New()
        Try
            ' The application's own virtual path opens the web.config at the application root (under
            ' Mono "~" opens the machine-wide one), and the saves below write to that file.
            oConfiguration = WebConfigurationManager.OpenWebConfiguration(System.Web.HttpRuntime.AppDomainAppVirtualPath)

        Catch Ex As Exception
            Throw New ApplicationException("Could not create a new XIAServerConfiguration " & Ex.Message, Ex)
        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Loads a saved Configuration
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub LoadConfiguration()

        Dim oAppSettingsSection As AppSettingsSection

        Try

            ' First the AppSettings section in a web.config
            oAppSettingsSection = DirectCast(oConfiguration.GetSection("appSettings"), AppSettingsSection)
            ' If there is no appSettings section, the settings keep whatever values they already
            ' had.
            If Not oAppSettingsSection Is Nothing Then

                XIAGeneralSettings.XIADescription = GetConfigValue(oAppSettingsSection, "XIADescription")

                XIAGeneralSettings.MailServer = GetConfigValue(oAppSettingsSection, "MailServer")
                XIAGeneralSettings.MailServerFrom = GetConfigValue(oAppSettingsSection, "MailServerFrom")
                ' A missing or non-numeric port, such as "abc", fails TryParse; TryParse zeroes
                ' the field, and the fallback then sets it to 25.
                If Not Int32.TryParse(GetConfigValue(oAppSettingsSection, "MailServerPort"), XIAGeneralSettings.MailServerPort) Then
                    XIAGeneralSettings.MailServerPort = 25
                End If

            End If

        Catch Ex As Exception

            Throw New ApplicationException("Error loading configuration " & Ex.Message, Ex)

        End Try


    End Sub

    ''' <summary>
    ''' Settings.Item returns Nothing for an absent key, and reading Value then throws; the Catch
    ''' turns that into an empty string, so a missing key reads the same as an empty value.
    ''' </summary>
    Private Function GetConfigValue(ByVal oAppSettings As AppSettingsSection, ByVal PropertyName As String) As String

        Try
            Return oAppSettings.Settings.Item(PropertyName).Value
        Catch Ex As Exception
            Return ""
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the Configuration
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub SaveConfiguration()

        Try

            ' Then the AppSettings section on a web.config
            Dim oAppSettings As AppSettingsSection = DirectCast(oConfiguration.GetSection("appSettings"), AppSettingsSection)

            SetConfigValue(oAppSettings, "XIADescription", XIAGeneralSettings.XIADescription)

            SetConfigValue(oAppSettings, "MailServer", XIAGeneralSettings.MailServer)
            SetConfigValue(oAppSettings, "MailServerFrom", XIAGeneralSettings.MailServerFrom)
            ' The port is stored as text, so 25 becomes "25", which LoadConfiguration parses back.
            SetConfigValue(oAppSettings, "MailServerPort", CStr(XIAGeneralSettings.MailServerPort))


            UpdateWebConfig()

        Catch Ex As Exception

            Throw New ApplicationException("Error when Saving XIA Configuration: " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates an existing key in place and adds the key only when it is absent.
    ''' </summary>
    Private Sub SetConfigValue(ByVal oAppSettings As AppSettingsSection, ByVal PropertyName As String, ByVal PropertyValue As String)

        If oAppSettings.Settings.Item(PropertyName) Is Nothing Then
            oAppSettings.Settings.Add(PropertyName, PropertyValue)
        Else
            oAppSettings.Settings.Item(PropertyName).Value = PropertyValue
        End If

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Subroutine that commits the changes to the Web.config file and refreshes
    ''' the appSettings section
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub UpdateWebConfig()
        Try

            ' Commit Web.Config Changes
            oConfiguration.Save(ConfigurationSaveMode.Full)

            ' Now refresh sections
            ConfigurationManager.RefreshSection("appSettings")


        Catch Ex As Exception
            Throw New ApplicationException("Error on Web.Config Commit - " & Ex.Message)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Functions that checks if the current user is a member of the Administrators
    ''' Group
    ''' </summary>
    ''' <returns>True or False</returns>
    ''' -----------------------------------------------------------------------------
    Public Function IsXIAAdmin() As Boolean
        Try
            'Determine if the user is an administrator under WinNT
            Dim sid As New SecurityIdentifier(WellKnownSidType.BuiltinAdministratorsSid, Nothing)
            ' DirectCast fails when the thread principal is not a WindowsPrincipal; the Catch
            ' turns that, like any other error, into False.
            Dim UserPrincipal As WindowsPrincipal = DirectCast(Thread.CurrentPrincipal, WindowsPrincipal)
            If UserPrincipal.IsInRole(sid) Then
                Return True
            Else
                Return False
            End If

        Catch Ex As Exception
            Return False
        End Try

    End Function

End Class

''' <summary>
''' Plain holder for the values LoadConfiguration reads; MailServerPort is 0 until a load sets it.
''' </summary>
<Serializable()> Public Class XIAGeneralSettings

    Public XIADescription As String


    Public MailServer As String
    Public MailServerPort As Integer
    Public MailServerFrom As String


End Class
