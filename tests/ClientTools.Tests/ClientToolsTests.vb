Imports CALSANEX.XIA.Automation
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ClientToolsTests

    ''' <summary>An in-memory configuration with one profile holding two variables and a task that uses one</summary>
    Private Shared Function SampleConfiguration() As AutomationConfiguration
        Dim oConfig As New AutomationConfiguration()
        Dim oProfile As AutomationProfile = oConfig.AutomationProfiles.Add("New Starter")
        oProfile.AutomationVariables.Add("UserName").VariableDisplayName = "User Name"
        oProfile.AutomationVariables.Add("Department").VariableDisplayName = "Department"
        oProfile.AutomationTasks.Add(New DirectoryTask("fileserver", "\home\[UserName]") With {.TaskName = "Home Directory"})
        Return oConfig
    End Function

    ''' <summary>The profile editor as the main window opens it, showing the given configuration</summary>
    Private Shared Function OpenEditor(ByVal oConfig As AutomationConfiguration) As frmAutomationProfiles
        modMaster.oConfiguration = oConfig
        Dim oEditor As frmAutomationProfiles = Global.ClientTools.My.MyProject.Forms.frmAutomationProfiles
        oEditor.PopulateProfilesList(oConfig.AutomationProfiles(0).ProfileName)
        Return oEditor
    End Function

    ''' <summary>Selects the node of the first profile, or its child node with the given text</summary>
    Private Shared Sub SelectNode(ByVal oEditor As frmAutomationProfiles, Optional ByVal sChild As String = Nothing)
        Dim oNode As TreeNode = oEditor.tvAutomationProfiles.Nodes(0).Nodes(0)
        If sChild IsNot Nothing Then
            For Each oChild As TreeNode In oNode.Nodes
                If oChild.Text = sChild Then oNode = oChild
            Next
        End If
        oEditor.tvAutomationProfiles.SelectedNode = oNode
    End Sub

    Private Shared Function FindControl(Of T As Control)(ByVal oParent As Control) As T
        For Each c As Control In oParent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim oFound As T = FindControl(Of T)(c)
            If oFound IsNot Nothing Then Return oFound
        Next
        Return Nothing
    End Function

    Private Shared Function FindButton(ByVal oParent As Control, ByVal sName As String) As Button
        Return CType(oParent.Controls.Find(sName, True)(0), Button)
    End Function

    <Fact>
    Public Sub MainWindowShowsItsMenusAndOpensTheLoginAtStart()
        Ui.Run(Sub(oUi)
                   Dim oLoginOpened As Boolean = False
                   oUi.OnDialog(Of frmLogin)(Sub(f)
                                                 oLoginOpened = True
                                                 f.btnClose.PerformClick()
                                             End Sub)
                   Dim oMaster As frmMaster = Global.ClientTools.My.MyProject.Forms.frmMaster
                   oMaster.Show()
                   Assert.True(oMaster.mnuFile.Visible)
                   Assert.Equal(New String() {"mnuFile_Connect", "mnuFile_Disconnect", "mnuFile_Exit"}, _
                                oMaster.mnuFile.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) TypeOf i Is ToolStripMenuItem).Select(Function(i) i.Name).ToArray)
                   Assert.True(oMaster.mnuHelp.DropDownItems.Contains(oMaster.mnuHelp_About))
                   oUi.Until(Function() oLoginOpened AndAlso oUi.AllAnswered)
                   Assert.Equal("XIA Client Tools - Not Connected", oMaster.oConnectionStatus.Text)
                   oMaster.Dispose()
               End Sub)
    End Sub

    ''' <summary>A new task of each type, with the fields its editor requires</summary>
    Private Shared Function NewTask(ByVal sType As String) As AutomationTask
        Select Case sType
            Case "AccountCreateTask"
                Dim oTask As New AccountCreateTask
                oTask.AccountConfiguration.Account.LDAPPath = "LDAP://OU=Staff,DC=example,DC=com"
                oTask.AccountConfiguration.Account.AccountLogonNames.Add("[UserName]", "")
                Return oTask
            Case "GroupCreateTask" : Return New GroupCreateTask("Staff", "LDAP://DC=example,DC=com")
            Case "OUCreateTask" : Return New OUCreateTask With {.LDAPPath = "LDAP://DC=example,DC=com", .OUName = "Staff"}
            Case "MailboxEnableTask" : Return New MailboxEnableTask
            Case "DirectoryTask" : Return New DirectoryTask("fileserver", "\home\[UserName]")
            Case "DirectoryMoveTask" : Return New DirectoryMoveTask("a", "\x", "b", "\y")
            Case "ApplicationTask" : Return New ApplicationTask With {.ApplicationEXEPath = "app.exe", .ApplicationWorkingDirectory = "\tmp"}
            Case "EmailTask"
                Dim oTask As New EmailTask With {.Subject = "Welcome"}
                oTask.EmailTo.Add("a@example.com")
                Return oTask
            Case "VariableSetTask"
                Dim oTask As New VariableSetTask
                oTask.VariableUpdate.VariableName = "[Department]"
                Return oTask
            Case "VariableSubStringTask"
                Dim oTask As New VariableSubStringTask With {.Length = 2}
                oTask.VariableUpdate.VariableName = "[Department]"
                Return oTask
            Case "PlugInTask" : Return New PlugInTask With {.PlugInName = "plugin.dll"}
            Case "PauseTask" : Return New PauseTask With {.PauseDuration = 5}
            Case "PasswordResetTask" : Return New PasswordResetTask With {.AccountName = "[UserName]", .Password = "secret"}
        End Select
        Return Nothing
    End Function

    <Theory>
    <InlineData("AccountCreateTask", "frmAccountCreateTask")>
    <InlineData("GroupCreateTask", "frmGroupCreateTask")>
    <InlineData("OUCreateTask", "frmOUCreateTask")>
    <InlineData("MailboxEnableTask", "frmMailboxEnable")>
    <InlineData("DirectoryTask", "frmDirectoryTask")>
    <InlineData("DirectoryMoveTask", "frmDirectoryMoveTask")>
    <InlineData("ApplicationTask", "frmApplicationTask")>
    <InlineData("EmailTask", "frmEmailTask")>
    <InlineData("VariableSetTask", "frmVariableSetTask")>
    <InlineData("VariableSubStringTask", "frmVariableSubstringTask")>
    <InlineData("PlugInTask", "frmPlugInTask")>
    <InlineData("PauseTask", "frmPauseTask")>
    <InlineData("PasswordResetTask", "frmPasswordResetTask")>
    Public Sub EachTaskEditorOpensFromTheTaskListAndOKWritesTheName(ByVal sType As String, ByVal sForm As String)
        Ui.Run(Sub(oUi)
                   Dim oConfig As AutomationConfiguration = SampleConfiguration()
                   Dim oProfile As AutomationProfile = oConfig.AutomationProfiles(0)
                   oProfile.AutomationTasks.Clear()
                   Dim oTask As AutomationTask = NewTask(sType)
                   oProfile.AutomationTasks.Add(oTask)
                   Dim oEditor As frmAutomationProfiles = OpenEditor(oConfig)
                   SelectNode(oEditor, "Automation Tasks")
                   oEditor.lvAutomationTasks.Items(0).Selected = True
                   oUi.OnForm(sForm, Sub(f)
                                         FindControl(Of AutomationTaskCommon)(f).txtTaskName.Text = "Edited " & sType
                                         FindButton(f, "btnOK").PerformClick()
                                     End Sub)
                   oEditor.ctxmAutomationTasks_Properties.PerformClick()
                   oUi.Until(Function() oUi.AllAnswered)
                   Assert.Equal("Edited " & sType, oTask.TaskName)
                   Assert.Equal("Edited " & sType, oEditor.lvAutomationTasks.Items(0).Text)
                   oEditor.Dispose()
               End Sub)
    End Sub

End Class
