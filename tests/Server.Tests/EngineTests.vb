Imports System.IO
Imports System.Security.Principal
Imports System.Xml
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Automation.PlugIn
Imports Xunit

''' <summary>
''' The automation engine and its agents, run in the hosted site behind the licence gate as
''' XIAAutomation.Automation runs them
''' </summary>
Public Class EngineTests
    Implements IClassFixture(Of EngineSite), IDisposable

    Private ReadOnly Site As EngineSite
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "xia-work-" & Guid.NewGuid.ToString("N"))

    Public Sub New(ByVal Site As EngineSite)
        Me.Site = Site
        Directory.CreateDirectory(Work)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' A configuration holding the profile "New Starter" with the variables UserName, Password
    ''' and Code, and the given tasks
    ''' </summary>
    Private Shared Function Profile(ByVal ParamArray Tasks As AutomationTask()) As AutomationConfiguration
        Dim Configuration As New AutomationConfiguration
        Dim Starter As AutomationProfile = Configuration.AutomationProfiles.Add("New Starter")
        For Each Name As String In {"UserName", "Password", "Code", "MailNickname"}
            Starter.AutomationVariables.Add(New AutomationVariable(Name) With {.VariableDisplayName = Name})
        Next
        For Each Task As AutomationTask In Tasks
            Starter.AutomationTasks.Add(Task)
        Next
        Return Configuration
    End Function

    Private Shared Function Values(ByVal UserName As String, Optional ByVal Code As String = "ABCDEFG") As VariableDictionary
        Dim Dictionary As New VariableDictionary
        Dictionary("UserName") = UserName
        Dictionary("Password") = "P@$$w0rd"
        Dictionary("Code") = Code
        Dictionary("MailNickname") = ""
        Return Dictionary
    End Function

    Private Function Run(ByVal Configuration As AutomationConfiguration, ByVal ParamArray VariableSets As VariableDictionary()) As EngineRun
        Return Site.Runner.Run(Configuration.ReturnConfigurationXML, "New Starter", VariableSets, 0)
    End Function

    Private Shared Function Audit(ByVal Run As EngineRun) As XmlDocument
        Audit = New XmlDocument
        Audit.Load(Run.AuditFile)
    End Function

    Private Shared Function Fails(ByVal Task As AutomationTask, ByVal Action As FailureAction) As AutomationTask
        Task.TaskFailureAction = Action
        Return Task
    End Function

    <Fact>
    Public Sub VariableSetTaskSetsTheVariableFromOthers()
        Dim Result As EngineRun = Run(Profile(New VariableSetTask("Code", "[UserName]-[Password]")), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Assert.Equal("jsmith-P@$$w0rd", Result.VariableSets(0)("Code"))
    End Sub

    <Fact>
    Public Sub VariableSubStringTaskCutsTheValue()
        Dim Result As EngineRun = Run(Profile(New VariableSubStringTask("Code", 2, 3), New VariableSubStringTask("UserName", 1, 0)), Values("jsmith"))
        Assert.Equal("CDE", Result.VariableSets(0)("Code"))
        Assert.Equal("smith", Result.VariableSets(0)("UserName"))
    End Sub

    <Fact>
    Public Sub PauseTaskWaits()
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Dim Result As EngineRun = Run(Profile(New PauseTask With {.TaskName = "Wait", .PauseDuration = 1500}), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Assert.True(Watch.ElapsedMilliseconds >= 1500)
    End Sub

    <Fact>
    Public Sub EmailTaskSendsThroughTheSiteMailServer()
        Dim Email As New EmailTask("Welcome")
        Email.EmailTo.Add("helpdesk@example.test")
        Email.Subject = "Welcome [UserName]"
        Email.MessageBody = "Your code is [Code]"
        Dim Result As EngineRun = Run(Profile(Email), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Dim Mail As String = ""
        For i As Integer = 1 To 50
            ' The SMTP server keeps each message as a file of the maildir's new/ folder
            For Each Message As String In Directory.GetFiles(Path.Combine(Site.MailBox, "new"))
                Mail = File.ReadAllText(Message)
            Next
            If Mail.Contains("ABCDEFG") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("Subject: Welcome jsmith", Mail)
        Assert.Contains("helpdesk@example.test", Mail)
        Assert.Contains("From: ""XIA Automation Server"" <xia@localhost>", Mail)
        Assert.Contains("Email Message Sent", Audit(Result).OuterXml)
    End Sub

    <Fact>
    Public Sub ApplicationTaskRunsTheProgramAndWaits()
        Dim Application As New ApplicationTask("Write file")
        Application.ApplicationEXEPath = "/bin/sh"
        Application.CommandLineArguments = "-c ""sleep 1; echo [UserName] > done.txt"""
        Application.ApplicationWorkingDirectory = Work
        Dim Result As EngineRun = Run(Profile(Application), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Assert.Equal("jsmith", File.ReadAllText(Path.Combine(Work, "done.txt")).Trim)
    End Sub

    <Fact>
    Public Sub DirectoryTaskCreatesTheFolder()
        ' NTFS permissions cannot be set on Mono (Directory.SetAccessControl), so that step is let fail
        Dim Home As DirectoryTask = Fails(New DirectoryTask("localhost", Work & "/home/[UserName]") With {.TaskName = "Home"}, FailureAction.Continue)
        Dim Result As EngineRun = Run(Profile(Home), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Assert.True(Directory.Exists(Path.Combine(Work, "home", "jsmith")))
        Assert.Contains("Directory Share unchanged", Audit(Result).OuterXml)
    End Sub

    <Fact>
    Public Sub DirectoryMoveTaskCopiesAndMovesFolders()
        ' The admin share path \\tmp\X$\… of server "tmp" is, under MONO_IOMAP, the local folder /tmp/X$/…
        Dim Share As String = "X:\xia-" & Guid.NewGuid.ToString("N")
        Dim Local As String = "/tmp/X$/" & Share.Substring(3)
        Directory.CreateDirectory(Local & "/src/sub")
        File.WriteAllText(Local & "/src/sub/a.txt", "a")
        Try
            Dim CopyTask As New DirectoryMoveTask("tmp", Share & "\src", "tmp", Share & "\[UserName]-copy") With {.TaskName = "Copy"}
            Dim MoveTask As New DirectoryMoveTask("tmp", Share & "\src", "tmp", Share & "\[UserName]-moved") With {.TaskName = "Move", .Action = DirectoryMoveTaskAction.MoveDirectory}
            Dim Result As EngineRun = Run(Profile(CopyTask, MoveTask), Values("jsmith"))
            Assert.Empty(Result.Failures)
            Assert.Equal("a", File.ReadAllText(Local & "/jsmith-copy/sub/a.txt"))
            Assert.Equal("a", File.ReadAllText(Local & "/jsmith-moved/sub/a.txt"))
            Assert.False(Directory.Exists(Local & "/src"))
        Finally
            Directory.Delete(Local, True)
            If Directory.GetFileSystemEntries("/tmp/X$").Length = 0 Then Directory.Delete("/tmp/X$")
        End Try
    End Sub

    <Fact>
    Public Sub PlugInTaskRunsAPlugInFromTheSite()
        Dim Result As EngineRun = Run(Profile(New PlugInTask With {.TaskName = "Nickname", .PlugInName = "SamplePlugIn.dll"}), Values("jsmith"))
        Assert.Empty(Result.Failures)
        Assert.Equal("jsmith.NewStarter", Result.VariableSets(0)("MailNickname"))
        Assert.Contains("Mail nickname set to jsmith.NewStarter", Audit(Result).OuterXml)
    End Sub

    <Fact>
    Public Sub ExchangeAutomationEnablesMailboxesThroughTheService()
        Site.Runner.EnableMailboxes()
        Assert.Equal({"XIA\jsmith" & vbTab & "Mailbox Database 01" & vbTab & "EXCH10",
                      "XIA\akhan" & vbTab & "EXCH07\First Storage Group\Mailbox Store" & vbTab & "EXCH07"},
                     File.ReadAllLines(Site.ExchangeRecord))
    End Sub

    <Fact>
    Public Sub EachVariableSetRunsWithItsOwnAuditSection()
        ' The second set's Code is too short for the substring: that set fails, the first does not
        Dim Result As EngineRun = Run(Profile(New VariableSubStringTask("Code", 2, 3)), Values("jsmith"), Values("akhan", "AB"))
        Assert.Equal("CDE", Result.VariableSets(0)("Code"))
        Assert.Equal("AB", Result.VariableSets(1)("Code"))
        Assert.Equal(1, Result.Status.TasksSuccess)
        Assert.Equal(1, Result.Status.TasksFail)
        Dim Log As XmlDocument = Audit(Result)
        Assert.Equal("Completed with 1 failure(s)", Log.DocumentElement.GetAttribute("RESULT"))
        Dim Sections As XmlNodeList = Log.SelectNodes("/XIA-AUDITLOG/AUDIT-SECTION")
        Assert.Equal(2, Sections.Count)
        Assert.Equal("Success", CType(Sections(0), XmlElement).GetAttribute("RESULT"))
        Assert.Equal("Failure", CType(Sections(1), XmlElement).GetAttribute("RESULT"))
        Assert.Contains(Path.Combine(Site.SitePath, "app_data", "audit", "XIA", "jsmith"), Result.AuditFile.Replace("\", "/"))
    End Sub

    <Theory>
    <InlineData(FailureAction.Abort, "jsmith")>
    <InlineData(FailureAction.Continue, "done")>
    Public Sub FailingTaskStopsTheRunOnlyWhenSetToAbort(ByVal Action As FailureAction, ByVal CodeAfter As String)
        Dim Failing As New ApplicationTask("Fails") With {.ApplicationEXEPath = "/bin/false", .ApplicationWorkingDirectory = Work}
        Dim Result As EngineRun = Run(Profile(Fails(Failing, Action), New VariableSetTask("Code", "done")), Values("jsmith", "jsmith"))
        Assert.Equal(CodeAfter, Result.VariableSets(0)("Code"))
        Assert.Equal(If(Action = FailureAction.Abort, 1, 0), Result.Failures.Count)
    End Sub

    <Fact>
    Public Sub AbortStopsTheRunBetweenTasks()
        Dim Tasks As AutomationConfiguration = Profile(New PauseTask With {.TaskName = "Wait", .PauseDuration = 1500}, New VariableSetTask("Code", "done"))
        Dim Result As EngineRun = Site.Runner.Run(Tasks.ReturnConfigurationXML, "New Starter", {Values("jsmith")}, 300)
        Assert.Equal("ABCDEFG", Result.VariableSets(0)("Code"))
        Assert.Equal({"Operation Aborted by User"}, Result.Failures)
    End Sub

    <Fact>
    Public Sub XIAAutomationRefusesWithoutALicence()
        Assert.StartsWith("Warning this XIA Server is not currently Licenced", Site.Runner.NewXIAAutomationRefusal())
    End Sub

    <Fact>
    Public Sub ValidateVariablesRefusesMissingAndMalformedValues()
        Dim Configuration As AutomationConfiguration = Profile()
        Dim Starter As AutomationProfile = Configuration.AutomationProfiles.FindByName("New Starter")
        Starter.AccessControl.AllowXIAAdmins = False
        Starter.AccessControl.AccessControlEntries.Add(New AccessControlEntry With {.AccountName = "XIA\Helpdesk", .AccessType = AccessType.Allow})
        Starter.AutomationVariables.FindByName("UserName").RequiredField = True
        Starter.AutomationVariables.FindByName("Code").VariableDataType = VariableDataType.UpperCase
        Threading.Thread.CurrentPrincipal = New GenericPrincipal(New GenericIdentity("XIA\jsmith"), {"XIA\Helpdesk"})

        Assert.True(AutomationSupport.ValidateVariables(Configuration, "New Starter", Values("jsmith")))
        Dim Missing As Exception = Assert.ThrowsAny(Of Exception)(Sub() AutomationSupport.ValidateVariables(Configuration, "New Starter", Values("")))
        Assert.Contains("""UserName"" with the Display name of", Missing.Message)
        Assert.Contains("is a requied field however the value is empty", Missing.Message)
        Dim Malformed As Exception = Assert.ThrowsAny(Of Exception)(Sub() AutomationSupport.ValidateVariables(Configuration, "New Starter", Values("jsmith", "abc")))
        Assert.Contains("The value entered must be Uppercase Letters only", Malformed.Message)
    End Sub

    <Fact>
    Public Sub SuccessNotesTakeValuesLiterally()
        Dim Notes As String = "Password for [UserName] is [Password]"
        VariableSupport.ExpandVariables(Notes, Values("jsmith"), "XIA\jsmith", "New Starter")
        Assert.Equal("Password for jsmith is P@$$w0rd", Notes)
        ' A profile without user variables still expands the system ones
        Dim Heading As String = "Started by [$XIAUserName] for [$AutomationProfileName]"
        VariableSupport.ExpandVariables(Heading, New VariableDictionary, "XIA\jsmith", "New Starter")
        Assert.Equal("Started by XIA\jsmith for New Starter", Heading)
    End Sub

End Class
