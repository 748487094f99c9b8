Imports System.IO
Imports CALSANEX.XIA.Automation
Imports Xunit

Public Class AutomationConfigurationTests

    Private Shared Function SampleConfiguration() As AutomationConfiguration
        Dim oConfig As New AutomationConfiguration()
        Dim oStarter As AutomationProfile = oConfig.AutomationProfiles.Add("New Starter")
        oConfig.AutomationProfiles.Add("Leaver")

        Dim oUser As AutomationVariable = oStarter.AutomationVariables.Add("UserName")
        oUser.VariableDisplayName = "User Name"
        Dim oPassword As New AutomationVariable("Password")
        oPassword.VariableDisplayName = "Password"
        oPassword.VariableType = VariableType.Password
        oStarter.AutomationVariables.Add(oPassword)

        oStarter.AccessControl.AccessControlEntries.Add(New AccessControlEntry With {.AccountName = "DOMAIN\Helpdesk", .AccessType = AccessType.Allow})
        oStarter.AccessControl.AccessControlEntries.Add(New AccessControlEntry With {.AccountName = "DOMAIN\Guests", .AccessType = AccessType.Deny})

        Dim oDirectory As New DirectoryTask("fileserver", "\home\[UserName]")
        oDirectory.TaskName = "Home Directory"
        oDirectory.NTFSPermissions.Add(New NTFSPermission("DOMAIN\[UserName]"))
        oStarter.AutomationTasks.Add(oDirectory)
        Dim oEmail As New EmailTask("Welcome")
        oEmail.Subject = "Welcome [UserName]"
        oEmail.MessageBody = "Line one" & vbCrLf & "Your password is [Password] & <secret>"
        oStarter.AutomationTasks.Add(oEmail)
        oStarter.AutomationTasks.Add(New PauseTask With {.TaskName = "Wait", .PauseDuration = 5})
        oStarter.AutomationTasks.Add(New GroupCreateTask With {.TaskName = "Group"})
        Return oConfig
    End Function

    Private Shared Sub AssertSameAsSample(ByVal oConfig As AutomationConfiguration)
        Assert.Equal(2, oConfig.AutomationProfiles.Count)
        Dim oStarter As AutomationProfile = oConfig.AutomationProfiles.FindByName("new starter")
        Assert.Equal(VariableType.Password, oStarter.AutomationVariables.FindByName("[Password]").VariableType)
        Assert.Equal(AccessType.Deny, oStarter.AccessControl.AccessControlEntries.FindByName("DOMAIN\Guests").AccessType)
        Assert.IsType(Of DirectoryTask)(oStarter.AutomationTasks(0))
        Assert.Equal("DOMAIN\[UserName]", CType(oStarter.AutomationTasks(0), DirectoryTask).NTFSPermissions(0).AccountName)
        Dim oEmail As EmailTask = CType(oStarter.AutomationTasks(1), EmailTask)
        Assert.Equal("Line one" & vbCrLf & "Your password is [Password] & <secret>", oEmail.MessageBody)
        Assert.Equal(5, CType(oStarter.AutomationTasks(2), PauseTask).PauseDuration)
        Assert.IsType(Of GroupCreateTask)(oStarter.AutomationTasks(3))
    End Sub

    <Fact>
    Public Sub ConfigurationSurvivesFileAndXmlRoundTrips()
        Dim sPath As String = Path.GetTempFileName()
        Try
            SampleConfiguration().SaveToFile(sPath)
            AssertSameAsSample(AutomationConfiguration.LoadFromDisk(sPath))
        Finally
            File.Delete(sPath)
        End Try
        AssertSameAsSample(AutomationConfiguration.LoadFromXML(SampleConfiguration().ReturnConfigurationXML))
        Assert.Throws(Of ArgumentException)(Function() AutomationConfiguration.LoadFromDisk(sPath))
        Assert.Throws(Of ArgumentException)(Function() AutomationConfiguration.LoadFromXML(""))
    End Sub

    <Fact>
    Public Sub CloneObjectGivesADeepCopyOfAProfile()
        Dim oProfile As AutomationProfile = SampleConfiguration().AutomationProfiles(0)
        Dim oCopy As AutomationProfile = CType(AutomationConfiguration.CloneObject(oProfile), AutomationProfile)
        oCopy.AutomationVariables.RemoveByName("UserName")
        CType(oCopy.AutomationTasks(1), EmailTask).Subject = "changed"
        Assert.NotNull(oProfile.AutomationVariables.FindByName("UserName"))
        Assert.Equal("Welcome [UserName]", CType(oProfile.AutomationTasks(1), EmailTask).Subject)
        Assert.Equal(4, oCopy.AutomationTasks.Count)
    End Sub

    <Fact>
    Public Sub ProfilesAddCopyRenameRemoveAndRefuseDuplicates()
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        Dim oCopy As AutomationProfile = CType(AutomationConfiguration.CloneObject(oConfig.AutomationProfiles.FindByName("New Starter")), AutomationProfile)
        oCopy.ProfileName = "Copy of New Starter"
        oConfig.AutomationProfiles.Add(oCopy)
        oConfig.AutomationProfiles.Add("Mover").ProfileName = "Transfer"
        Assert.Equal("Transfer", oConfig.AutomationProfiles.FindByName("transfer").ProfileName)
        oConfig.AutomationProfiles.Remove(oConfig.AutomationProfiles.FindByName("Leaver"))
        Assert.Equal(3, oConfig.AutomationProfiles.Count)
        Assert.Throws(Of ApplicationException)(Function() oConfig.AutomationProfiles.FindByName("Leaver"))
        Assert.Throws(Of ApplicationException)(Function() oConfig.AutomationProfiles.Add("NEW STARTER"))
        Assert.Throws(Of ApplicationException)(Function() oConfig.AutomationProfiles.Add(""))
    End Sub

    <Fact>
    Public Sub VariablesAddRemoveReorderAndRefuseBadNames()
        Dim oVariables As AutomationVariablesCollection = SampleConfiguration().AutomationProfiles(0).AutomationVariables
        Dim oOffice As New AutomationVariable("Office")
        oOffice.VariableDisplayName = "Office"
        oVariables.Add(oOffice)
        Assert.Equal(1, oVariables.OrderVariableUp("Office"))
        Assert.Equal(2, oVariables.OrderVariableDown("Office"))
        Assert.Equal(0, oVariables.OrderVariableUp("UserName"))
        oVariables.RemoveByName("[password]")
        Assert.Equal({"UserName", "Office"}, oVariables.Select(Function(v) v.VariableName).ToArray())
        Assert.Throws(Of ApplicationException)(Function() oVariables.Add("username"))
        Assert.Throws(Of ApplicationException)(Function() oVariables.Add("User Name"))
        Dim oSameDisplay As New AutomationVariable("Desk")
        oSameDisplay.VariableDisplayName = "office"
        Assert.Throws(Of ApplicationException)(Sub() oVariables.Add(oSameDisplay))
    End Sub

    <Fact>
    Public Sub VariableUsageAndReplacementWalkTheTasks()
        Dim oProfile As AutomationProfile = SampleConfiguration().AutomationProfiles(0)
        Assert.Equal({"Home Directory [Automation Task]", "Welcome [Automation Task]"}, oProfile.VariableUsage("UserName").ToArray())
        Assert.Empty(oProfile.VariableUsage("Office"))

        oProfile.ReplaceVariableUsage("UserName", "LogonName")
        Dim oDirectory As DirectoryTask = CType(oProfile.AutomationTasks(0), DirectoryTask)
        Assert.Equal("\home\[LogonName]", oDirectory.DirectoryPath)
        Assert.Equal("DOMAIN\[LogonName]", oDirectory.NTFSPermissions(0).AccountName)
        Assert.Empty(oProfile.VariableUsage("UserName"))

        ' A value goes in literally, "$" included
        oProfile.ReplaceVariableUsage("Password", "Pa$$w0rd $0", False)
        Assert.Equal("Line one" & vbCrLf & "Your password is Pa$$w0rd $0 & <secret>", CType(oProfile.AutomationTasks(1), EmailTask).MessageBody)
    End Sub

    <Fact>
    Public Sub TasksMoveUpAndDownWithinBounds()
        Dim oTasks As AutomationTasks = SampleConfiguration().AutomationProfiles(0).AutomationTasks
        Assert.Equal(0, oTasks.OrderTaskUp(1))
        Assert.Equal("Welcome", oTasks(0).TaskName)
        Assert.Equal(0, oTasks.OrderTaskUp(0))
        Assert.Equal(3, oTasks.OrderTaskDown(3))
        Assert.Equal(2, oTasks.OrderTaskDown(1))
        Assert.Equal({"Welcome", "Wait", "Home Directory", "Group"}, oTasks.Select(Function(t) t.TaskName).ToArray())
        oTasks.Remove(1)
        Assert.Equal(3, oTasks.Count)
    End Sub

End Class
