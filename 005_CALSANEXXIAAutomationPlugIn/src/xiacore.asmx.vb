Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports CALSANEX.XIA.Automation

<System.Web.Services.WebService(Namespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiacore", _
Name:="XIA CORE", _
Description:="The XIA Server Core Web Service provides central functionality for the configuration and use of XIA Server. Copyright (c) 2006-2007, Example Software.")> _
<WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class XIACore
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' ASMX creates a new service instance per request, so this object is rebuilt on every call and
    ''' holds nothing between calls.
    ''' </summary>
    Private oXIAServerConfiguration As New XIAServerConfiguration

#Region "General XIA Server Information"

    <WebMethod(Description:="Returns the Configuration of this XIA Server")> _
    <System.Xml.Serialization.XmlInclude(GetType(DLLInformation))> _
    Public Function GET_XIAServerInformation() As XIAServerInformation
        Dim oXIAServerInformation As New XIAServerInformation
        Return oXIAServerInformation
    End Function

#Region "Licence Support"

    ''' <summary>
    ''' The result is cached in Application state, which all requests share. It is refreshed when
    ''' missing or when at least one whole day has passed: after 23h59m Days is 0, so there is no
    ''' refresh; after 24h it is 1.
    ''' </summary>
    <WebMethod(Description:="Determines if the current installation of XIA Automation Server is Licenced")> _
    Public Function GET_IsLicenced() As Boolean

        ' Check if we have no stored value - or if it is older than 24hrs, then refresh the cache value.
        If Application("IsLicenced") Is Nothing Or Application("LicenceCheckDate") Is Nothing Then
            CacheLicenceCheck()
        End If
        ' Set by now, because the check above refreshes the cache when it is missing.
        Dim LicenceCheckDate As Date = CType(Application("LicenceCheckDate"), Date)
        If Date.Now.Subtract(LicenceCheckDate).Days > 0 Then
            CacheLicenceCheck()
        End If

        Return CType(Application("IsLicenced"), Boolean)

    End Function

    <WebMethod(Description:="Returns the Date/Time that the Licence was last checked")> _
    Public Function GET_LicenceCheckDate() As Date
        ' Nothing converts to the default Date value, not to a null.
        If Application("LicenceCheckDate") Is Nothing Then
            Return Nothing
        Else
            Return CType(Application("LicenceCheckDate"), Date)
        End If
    End Function

    ''' <summary>
    ''' Public, but not a WebMethod. The check date is stored before the result. ProductLicenced is
    ''' read again for the trace, so the traced value is a separate evaluation.
    ''' </summary>
    Public Sub CacheLicenceCheck()

        XIAShared.Trace("Checking License Valid and placing into Cache...")

        Dim oCGLicensing As New XIALicensing

        ' Place result of Product Licence on Application Data 
        Application("LicenceCheckDate") = Date.Now
        Application("IsLicenced") = oCGLicensing.ProductLicenced
        XIAShared.Trace("Validation Returns: " & oCGLicensing.ProductLicenced.ToString)

    End Sub

#End Region

#Region "XIA Core Server Options"

    <WebMethod(Description:="Returns the XIA Core Server configuration")> _
    Public Function GET_XIAServerConfiguration() As XIAServerConfiguration

        If Not GET_ISXIAAdmin() Then
            Throw New ApplicationException("You must be a XIA Admin to perform this action")
        End If

        oXIAServerConfiguration.LoadConfiguration()

        Return oXIAServerConfiguration

    End Function

    <WebMethod(Description:="Stores the XIA Core Server configuration")> _
    Public Sub SET_XIAServerConfiguration(ByVal oXIAServerConfiguration As XIAServerConfiguration)

        If Not GET_ISXIAAdmin() Then
            Throw New ApplicationException("You must be a XIA Admin to save the XIA configuration to the server")
        End If

        ' This parameter hides the field of the same name, so the received object saves itself.
        oXIAServerConfiguration.SaveConfiguration()

    End Sub

    <WebMethod(Description:="Returns the XIA Provision Profiles configuration as XML data")> _
    Public Function GET_XIAAutomationConfiguration() As String

        ' Check that we are an XIA Admin
        ' loading the Provision Profiles may cause errors to be returned back, and we want to direct the user to the error checking 
        ' page for this. Therefore, we can not depend on the XIAClient to do the check for us
        If Not GET_ISXIAAdmin() Then
            Throw New ApplicationException("You must be a XIA Admin to obtain the XIA Provision Configuration")
        End If

        ' A missing file is first written as a default configuration. The load below then reports
        ' configuration errors instead of file-not-found, and a failed create gets its own
        ' message.
        Dim sAutomationFile As String = Server.MapPath("~/app_data/automation.config")
        ' If the file does not exist, prepare for an exception to be generated, but through this call
        ' make sure the correct exception occurs
        If Not IO.File.Exists(sAutomationFile) Then
            Try
                Dim oAutomationConfiguration As New AutomationConfiguration()
                oAutomationConfiguration.SaveToFile(sAutomationFile)
            Catch ex As Exception
                Throw New ApplicationException("XIA could not access the configuration file: " & sAutomationFile & " and attempts to create a new file failed with error: " & ex.Message)
            End Try
        End If

        Dim oAutomationConfig As AutomationConfiguration = AutomationConfiguration.LoadFromDisk(sAutomationFile)

        Return oAutomationConfig.ReturnConfigurationXML

    End Function

    ''' <summary>
    ''' Not a WebMethod and does no admin check. Unlike GET_XIAAutomationConfiguration, it throws
    ''' when the file is missing instead of creating it.
    ''' </summary>
    Public Function XIAAutomationConfiguration() As AutomationConfiguration

        XIAShared.Trace("Loading Automation Configuration file for user " & System.Threading.Thread.CurrentPrincipal.Identity.Name)

        ' Create the new empty Provision configuration - if there is an existing file, assume all data
        Dim oXIAAuto As New AutomationConfiguration
        Dim sAutomationFile As String = Server.MapPath("~/app_data/automation.config")

        If Not IO.File.Exists(sAutomationFile) Then
            Throw New ApplicationException("The Automation Configuration file was not found - this was expected in " & Server.MapPath("~/app_data/automation.config"))
        End If

        ' Replaces the empty instance created above.
        oXIAAuto = AutomationConfiguration.LoadFromDisk(sAutomationFile)

        XIAShared.Trace("Loading Automation Configuration complete - returning configuration")

        Return oXIAAuto

    End Function

    <WebMethod(Description:="Saves the XIA Provision Profiles configuration")> _
    Public Sub SET_XIAAutomationConfiguration(ByVal ConfigurationXML As String)

        If Not GET_ISXIAAdmin() Then
            Throw New ApplicationException("You must be a XIA Admin to save the XIA Provision Configuration")
        End If

        Dim sAutomationFile As String = Server.MapPath("~/app_data/automation.config")

        ' Take Existing configuration - archive if possible
        Try
            ' Copy existing file
            IO.Directory.CreateDirectory(Server.MapPath("~/app_data") & "\configuration-archive")
            ' The copy below overwrites an archive of the same name.
            Dim sArchiveFile As String = Server.MapPath("~/app_data") & "\configuration-archive\" & "automation-config" & Now.ToString("yyyyMMddHHmmss") & ".xml"
            ' Copy the file
            IO.File.Copy(sAutomationFile, sArchiveFile, True)

            XIAShared.Trace("Archived Information to: " & sArchiveFile)
        Catch ex As Exception
            ' The archive must succeed before anything is saved. If the current file is missing or
            ' cannot be copied, the save is refused.
            Throw New ApplicationException("Could not archive the current Automation Configuration: " & ex.Message)
        End Try

        ' Create a new configuration based on the received XML
        XIAShared.Trace("Received configuration information")
        ' The XML is parsed before the file is touched, so a failure here leaves the existing
        ' configuration in place.
        Dim oNewAutomationConfiguration As AutomationConfiguration = AutomationConfiguration.LoadFromXML(ConfigurationXML)

        ' Save the new configuration to the file (this may fail) - and tell us in advance that there a problem with the configuration
        XIAShared.Trace("Saving configuration to: " & sAutomationFile)
        oNewAutomationConfiguration.SaveToFile(sAutomationFile)

    End Sub

    <WebMethod(Description:="Determines if the user currently running this command is a XIA Admin user")> _
    Public Function GET_ISXIAAdmin() As Boolean
        ' Every admin-only method depends on this check.
        Return oXIAServerConfiguration.IsXIAAdmin()
    End Function

#End Region

#End Region

End Class
