' Stand-in for the Windows integrated sign-in that IIS gives the XIA Server: there are no Windows
' accounts under Mono. Registered in web.config <httpModules>, it signs every request in as the
' account named by the appSettings "SignInUserName" (DOMAIN\user), a member of BUILTIN\Administrators
' when "SignInIsAdministrator" is true, and of the groups listed (";"-separated) in "SignInGroups".
Imports System.Security.Principal
Imports System.Threading
Imports System.Web

Public Class WindowsSignInModule
    Implements IHttpModule

    Public Sub Init(ByVal Application As HttpApplication) Implements IHttpModule.Init
        AddHandler Application.AuthenticateRequest, AddressOf SignInRequest
    End Sub

    Private Sub SignInRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' The site's web.config file is read on each request, so a changed setting applies at once
        ' (Mono keeps its parsed configuration after the site itself has saved the file)
        Dim Settings As New Xml.XmlDocument
        Settings.Load(IO.Path.Combine(HttpRuntime.AppDomainAppPath, "web.config"))
        Dim User As New SignedInPrincipal(Setting(Settings, "SignInUserName"), String.Equals(Setting(Settings, "SignInIsAdministrator"), "true", StringComparison.OrdinalIgnoreCase), Setting(Settings, "SignInGroups").Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries))
        DirectCast(sender, HttpApplication).Context.User = User
        Thread.CurrentPrincipal = User
    End Sub

    Private Shared Function Setting(ByVal Settings As Xml.XmlDocument, ByVal Key As String) As String
        Dim Entry As Xml.XmlElement = CType(Settings.SelectSingleNode("/configuration/appSettings/add[@key='" & Key & "']"), Xml.XmlElement)
        If Entry Is Nothing Then Return ""
        Return Entry.GetAttribute("value")
    End Function

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

End Class

''' <summary>
''' A WindowsPrincipal for an account named in the settings, answering role checks from them
''' </summary>
Public Class SignedInPrincipal
    Inherits WindowsPrincipal

    Private ReadOnly UserIdentity As GenericIdentity
    Private ReadOnly IsAdministrator As Boolean
    Private ReadOnly Groups As String()

    Public Sub New(ByVal UserName As String, ByVal IsAdministrator As Boolean, ByVal Groups As String())
        MyBase.New(WindowsIdentity.GetCurrent())
        ' An empty name gives an identity that is not authenticated
        UserIdentity = New GenericIdentity(UserName, If(UserName = "", "", "Negotiate"))
        Me.IsAdministrator = IsAdministrator
        Me.Groups = Groups
    End Sub

    Public Overrides ReadOnly Property Identity As IIdentity
        Get
            Return UserIdentity
        End Get
    End Property

    Public Overrides Function IsInRole(ByVal sid As SecurityIdentifier) As Boolean
        Return IsAdministrator AndAlso sid.Value = "S-1-5-32-544"
    End Function

    Public Overrides Function IsInRole(ByVal role As WindowsBuiltInRole) As Boolean
        Return IsAdministrator AndAlso role = WindowsBuiltInRole.Administrator
    End Function

    Public Overrides Function IsInRole(ByVal role As String) As Boolean
        If IsAdministrator AndAlso String.Equals(role, "BUILTIN\Administrators", StringComparison.OrdinalIgnoreCase) Then Return True
        For Each Group As String In Groups
            If String.Equals(Group.Trim, role, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

End Class
