Imports System.IO
Imports System.Reflection
Imports InstanceManager
Imports Xunit

Public Class InstanceManagerTests

    <Fact>
    Public Sub InstanceListSavesAndLoadsBack()
        Dim sFile As String = Path.GetTempFileName()
        Try
            Dim oInstances As New XIAInstances
            oInstances.Add(New XIAInstance("1", "XIAServer") With {.DomainName = "DOMAIN", .UserName = "svc-xia"})
            oInstances.Add(New XIAInstance("2", "XIA-Test_2"))
            oInstances.SaveToFile(sFile)
            ' Files written by earlier installs keep this root, so it must not change.
            Assert.Contains("<ArrayOfXIAInstance", File.ReadAllText(sFile))

            Dim oLoaded As XIAInstances = XIAInstances.LoadFromFile(sFile)
            Assert.Equal(2, oLoaded.Count)
            Assert.Equal("1", oLoaded(0).WebSiteID)
            Assert.Equal("XIAServer", oLoaded(0).InstanceName)
            Assert.Equal("DOMAIN", oLoaded(0).DomainName)
            Assert.Equal("svc-xia", oLoaded(0).UserName)
            Assert.Equal("XIA-Test_2", oLoaded(1).InstanceName)
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    <Fact>
    Public Sub LocationPageDefaultsPathFromInstanceName()
        Dim oPage As New InstanceConfig_Location
        Try
            oPage.Show()
            Dim sDefault As String = Path.Combine(Path.Combine(Path.GetPathRoot(Windows.Forms.Application.StartupPath), "applications"), "XIAServer")
            Assert.Equal(sDefault, oPage.txtPath.Text)
            Assert.True(Path.IsPathRooted(oPage.txtPath.Text))

            ' The path follows the name until the user types in the path box.
            oPage.txtInstanceName.Text = "Second"
            Assert.Equal("Second", Path.GetFileName(oPage.txtPath.Text))
            oPage.txtPath.Text = "/srv/own"
            Dim oKeyPress As MethodInfo = GetType(Windows.Forms.Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
            oKeyPress.Invoke(oPage.txtPath, New Object() {New Windows.Forms.KeyPressEventArgs("n"c)})
            oPage.txtInstanceName.Text = "Third"
            Assert.Equal("/srv/own", oPage.txtPath.Text)
        Finally
            oPage.Dispose()
        End Try
    End Sub

    <Theory>
    <InlineData("XIA Server", True, True, "Please enter a valid Instance Name")>
    <InlineData("XIAServer", False, True, "Please enter a valid path name, for example")>
    <InlineData("XIAServer", True, False, "The specified XIA Licence File is invalid: No licences found")>
    <InlineData("XIA-Server_1", True, True, "")>
    Public Sub LocationPageValidation(ByVal InstanceName As String, ByVal RootedPath As Boolean, ByVal LicenceHasEntry As Boolean, ByVal ExpectedError As String)
        Dim sLicence As String = Path.GetTempFileName()
        Dim oPage As New InstanceConfig_Location
        Try
            File.WriteAllText(sLicence, If(LicenceHasEntry, "<LicenseFile><Licenses><License/></Licenses></LicenseFile>", "<LicenseFile><Licenses/></LicenseFile>"))
            oPage.txtInstanceName.Text = InstanceName
            oPage.txtPath.Text = If(RootedPath, Path.Combine(Path.GetTempPath(), "xiaserver"), "applications\xiaserver")
            oPage.txtLicenceFile.Text = sLicence

            Dim oValidate As MethodInfo = GetType(InstanceConfig_Location).GetMethod("ValidateSettings", BindingFlags.NonPublic Or BindingFlags.Instance)
            If ExpectedError = "" Then
                oValidate.Invoke(oPage, Nothing)
            Else
                Dim ex As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(Sub() oValidate.Invoke(oPage, Nothing))
                Assert.IsType(Of ApplicationException)(ex.InnerException)
                Assert.StartsWith(ExpectedError, ex.InnerException.Message)
            End If
        Finally
            oPage.Dispose()
            File.Delete(sLicence)
        End Try
    End Sub

End Class
