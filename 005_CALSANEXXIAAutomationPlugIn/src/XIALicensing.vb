' Decides at construction whether the product is licensed by reading the signed licence file from
' the application's licences folder and checking every licence it contains. LoadLicences relies on
' LicenseFile.LoadFromDisk for the existence and signature checks, then calls LicenseValid on each
' entry. LicenseValid records either "Valid" or the first failing rule in that licence's
' LicenseMessage. ProductLicenced becomes True when at least one entry passes. Any failure while
' loading, such as a folder that cannot be created, a missing file or a bad signature, leaves
' ProductLicenced False instead of throwing.
#Region " Imports "

Imports System
Imports System.Web.HttpContext
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Security.Principal
Imports System.Xml.Serialization
Imports System.Reflection
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Management
Imports System.DirectoryServices.ActiveDirectory
Imports System.Web.UI
Imports System.Web.UI.WebControls

#End Region

<Serializable()> _
Public Class XIALicensing

#Region " Class Level Declarations "

    Dim CORE As New XIACore
    Public ProductLicenced As Boolean = False
    ''' <summary>
    ''' Replaced by the loaded file; it stays as a new empty LicenseFile when loading throws,
    ''' because the assignment never happens.
    ''' </summary>
    Public LicenseFile As New LicenseFile
#End Region

#Region " Instantiation "

    Public Sub New()
        MyBase.New()
        XIAShared.Trace("New XIA Licensing Class Created...")

        LoadLicences()

    End Sub

#End Region

#Region " Load Licences "

    Public Sub LoadLicences()
        Try
            ' Current here is HttpContext.Current through the Imports, so loading needs a live
            ' request context.
            Dim LicencePath As String = Current.Server.MapPath("~/app_data/licences")
            XIAShared.Trace("Searching for licence in Path: " & LicencePath)

            If Not Directory.Exists(LicencePath) Then
                Try
                    Directory.CreateDirectory(LicencePath)
                Catch ex As Exception
                    ' Both exceptions are caught by the outer Catch of this method, which only
                    ' sets ProductLicenced to False, so their messages do not leave LoadLicences.
                    If Not CORE.GET_ISXIAAdmin Then
                        Throw New ApplicationException("The XIA Server Licence Directory does not exist. Please Logon as a XIA Admin for further information.")
                    Else
                        Throw New ApplicationException("The XIA Server Licence Directory does not exist and the Service Account that XIA is running as cannot create it. Service Account: " & WindowsIdentity.GetCurrent.Name & " - attempting to create Directory " & LicencePath & " error message: " & ex.Message)
                    End If
                End Try

            End If

            Dim LicenceFilePath As String = LicencePath & "\xia.lic"

            XIAShared.Trace("Reading Licence File: " & LicenceFilePath)

            LicenseFile = LicenseFile.LoadFromDisk(LicenceFilePath)

            For Each oLicense In Me.LicenseFile.Licenses
                ' Every licence is evaluated and stamped, even after one has passed; the loop does
                ' not stop at the first valid entry.
                oLicense.LicenseValid = LicenseValid(oLicense)
                If oLicense.LicenseValid Then ProductLicenced = True
            Next

        Catch ex As Exception
            ProductLicenced = False

        End Try

    End Sub

#End Region

#Region " License Valid "

    Public Function LicenseValid(ByVal oLicense As License) As Boolean
        Try

            ' The checks run in this order, and the message of the first one to fail becomes
            ' LicenseMessage.
            If oLicense.ProductLine <> ProductLine.XIAAutomation Then Throw New ApplicationException("This license is not intended for XIA Automation Server")

            If oLicense.LicenseType = LicenseType.Trial Then
                ' DateTime.CompareTo returns 1 when Now is later than ExpiryDate, so a trial fails
                ' after that instant; non-trial licences skip the expiry check.
                If DateTime.Now.CompareTo(oLicense.ExpiryDate) = 1 Then Throw New ApplicationException("This trial License has expired")
            End If

            ' Only the major part is compared: with MaxMajorVersion 2, assembly 2.9 passes and 3.0
            ' fails, and MaxMinorVersion is not consulted.
            If Assembly.GetExecutingAssembly.GetName.Version.Major > oLicense.MaxMajorVersion Then Throw New ApplicationException("This licence is valid with XIA Versions upto Version " & oLicense.MaxMajorVersion.ToString & " only")

            Select Case oLicense.CoverageType
                Case CoverageType.None
                    Throw New ApplicationException("The License Type is not configured to allow any usage")
                Case CoverageType.MachineName
                    ' The comparison is trimmed and lower-cased, so a coverage value of "
                    ' Server01" matches a machine name of "SERVER01".
                    If System.Environment.MachineName.Trim.ToLower <> oLicense.CoverageValue.Trim.ToLower Then Throw New ApplicationException("This license is only valid when installed on a machine with machine name """ & oLicense.CoverageValue & """")
                Case CoverageType.DomainName
                    ' GetComputerDomain throws when the machine is not joined to a domain; that
                    ' message becomes LicenseMessage and the licence fails.
                    If Domain.GetComputerDomain.Name.Trim.ToLower <> oLicense.CoverageValue.Trim.ToLower Then Throw New ApplicationException("This license is only valid when installed on a machine that is a member of the Domain: """ & oLicense.CoverageValue & """")
                ' Any places no restriction on where the licence is installed.
                Case CoverageType.Any

            End Select

            oLicense.LicenseMessage = "Valid"
            Return True

        Catch ex As Exception
            oLicense.LicenseMessage = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
