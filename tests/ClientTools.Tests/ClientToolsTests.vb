Imports CALSANEX.XIA.Automation
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ClientToolsTests
    Implements IClassFixture(Of XiaServerStop)

    ''' <summary>An in-memory configuration with one profile holding two variables and a task that uses one</summary>
    Private Shared Function SampleConfiguration() As AutomationConfiguration
        Dim oConfig As New AutomationConfiguration()
        Dim oProfile As AutomationProfile = oConfig.AutomationProfiles.Add("New Starter")
        oProfile.AutomationVariables.Add("UserName").VariableDisplayName = "User Name"
        oProfile.AutomationVariables.Add("Department").VariableDisplayName = "Department"
        oProfile.AutomationTasks.Add(New DirectoryTask("fileserver", "\home\[UserName]") With {.TaskName = "Home Directory"})
        Return oConfig
    End Function

    ''' <summary>The profile editor as the main window opens it, loading the configuration from the server</summary>
    Private Shared Function OpenEditor(ByVal oServer As XiaServerSite) As frmAutomationProfiles
        oServer.Connect()
        Dim oEditor As frmAutomationProfiles = Global.ClientTools.My.MyProject.Forms.frmAutomationProfiles
        oEditor.Show()
        Return oEditor
    End Function

    ''' <summary>Opens the profile editor on the configuration, runs the body and closes the editor</summary>
    Private Shared Sub WithEditor(ByVal oConfig As AutomationConfiguration, ByVal oBody As Action(Of Ui, frmAutomationProfiles, XiaServerSite))
        Ui.Run(Sub(oUi)
                   Using oServer As New XiaServerSite(oConfig.ReturnConfigurationXML)
                       Dim oEditor As frmAutomationProfiles = OpenEditor(oServer)
                       Try
                           oBody(oUi, oEditor, oServer)
                           oUi.Until(Function() oUi.AllAnswered)
                       Finally
                           oEditor.Dispose()
                       End Try
                   End Using
               End Sub)
    End Sub

    Private Shared ReadOnly Property Profile(Optional ByVal sName As String = "New Starter") As AutomationProfile
        Get
            Return modMaster.oConfiguration.AutomationProfiles.FindByName(sName)
        End Get
    End Property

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
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        oConfig.AutomationProfiles(0).AutomationTasks(0) = NewTask(sType)
        WithEditor(oConfig, Sub(oUi, oEditor, oServer)
                                SelectNode(oEditor, "Automation Tasks")
                                oEditor.lvAutomationTasks.Items(0).Selected = True
                                oUi.OnForm(sForm, Sub(f)
                                                      FindControl(Of AutomationTaskCommon)(f).txtTaskName.Text = "Edited " & sType
                                                      FindButton(f, "btnOK").PerformClick()
                                                  End Sub)
                                oEditor.ctxmAutomationTasks_Properties.PerformClick()
                                oUi.Until(Function() oUi.AllAnswered)
                                Dim oTask As AutomationTask = Profile.AutomationTasks(0)
                                Assert.Equal(sType, oTask.GetType.Name)
                                Assert.Equal("Edited " & sType, oTask.TaskName)
                                Assert.Equal("Edited " & sType, oEditor.lvAutomationTasks.Items(0).Text)
                            End Sub)
    End Sub

    Private Shared Sub AnswerInput(ByVal oUi As Ui, ByVal sText As String)
        oUi.OnDialog(Of XIAInputBox)(Sub(f)
                                         f.txtInputBox.Text = sText
                                         f.btnOK.PerformClick()
                                     End Sub)
    End Sub

    <Fact>
    Public Sub NewProfileIsAddedAndSelected()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              AnswerInput(oUi, "Leaver")
                                              oEditor.mnuEdit_AddProfile.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.NotNull(Profile("Leaver"))
                                              Assert.Equal("Leaver", oEditor.tvAutomationProfiles.SelectedNode.Text)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub CopyProfileCopiesItsVariablesAndTasks()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor)
                                              AnswerInput(oUi, "Contractor")
                                              oEditor.tsCopyProfile.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Dim oCopy As AutomationProfile = Profile("Contractor")
                                              Assert.Equal(2, oCopy.AutomationVariables.Count)
                                              Assert.Equal("Home Directory", oCopy.AutomationTasks(0).TaskName)
                                              Assert.NotSame(Profile.AutomationTasks(0), oCopy.AutomationTasks(0))
                                          End Sub)
    End Sub

    <Fact>
    Public Sub RenameProfileRefusesANameInUse()
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        oConfig.AutomationProfiles.Add("Leaver")
        WithEditor(oConfig, Sub(oUi, oEditor, oServer)
                                SelectNode(oEditor)
                                AnswerInput(oUi, "LEAVER")
                                oUi.OnMessage("Cannot Rename Profile", DialogResult.OK)
                                oEditor.mnuEdit_RenameProfile.PerformClick()
                                oUi.Until(Function() oUi.AllAnswered)
                                Assert.NotNull(Profile)
                                SelectNode(oEditor)
                                AnswerInput(oUi, "Starter")
                                oEditor.ctxmProfiles_Rename.PerformClick()
                                oUi.Until(Function() oUi.AllAnswered)
                                Assert.Equal(New String() {"Starter", "Leaver"}, modMaster.oConfiguration.AutomationProfiles.Select(Function(p) p.ProfileName).ToArray)
                                Assert.Equal(2, Profile("Starter").AutomationVariables.Count)
                            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteProfileAfterConfirmation()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor)
                                              oUi.OnMessage("Delete Profile", DialogResult.Yes)
                                              oEditor.mnuEdit_DeleteProfile.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal(0, modMaster.oConfiguration.AutomationProfiles.Count)
                                              Assert.Equal(0, oEditor.tvAutomationProfiles.Nodes(0).Nodes.Count)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub RenamingAVariableRenamesItsUses()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Variables")
                                              oEditor.lvVariables.Items(0).Selected = True
                                              oUi.Dismiss("Regular Expression Error", DialogResult.OK)
                                              oUi.OnDialog(Of frmVariable)(Sub(f)
                                                                               f.txtVariableName.Text = "Login"
                                                                               f.txtDisplayName.Text = "Login Name"
                                                                               f.txtHelpText.Text = "The name the user logs on with"
                                                                               f.btnOK.PerformClick()
                                                                           End Sub)
                                              oEditor.ctxmVariables_Properties.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal("Login Name", Profile.AutomationVariables.FindByName("Login").VariableDisplayName)
                                              Assert.Equal("\home\[Login]", CType(Profile.AutomationTasks(0), DirectoryTask).DirectoryPath)
                                              Assert.Equal("Login", oEditor.lvVariables.Items(0).Text)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub DeleteVariableIsRefusedWhileInUse()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Variables")
                                              oEditor.lvVariables.Items(0).Selected = True
                                              oUi.OnMessage("Variable in use", DialogResult.OK)
                                              oEditor.ctxmVariables_Delete.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal(2, Profile.AutomationVariables.Count)
                                              oEditor.lvVariables.Items(0).Selected = False
                                              oEditor.lvVariables.Items(1).Selected = True
                                              oUi.OnMessage("Remove Variable Entry", DialogResult.Yes)
                                              oEditor.ctxmVariables_Delete.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Null(Profile.AutomationVariables.FindByName("Department"))
                                              Assert.Equal(1, oEditor.lvVariables.Items.Count)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub MoveVariableUpKeepsItSelected()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Variables")
                                              oEditor.lvVariables.Items(1).Selected = True
                                              oEditor.ctxmVariablesMoveUp.PerformClick()
                                              Assert.Equal("Department", Profile.AutomationVariables(0).VariableName)
                                              Assert.Equal("Department", oEditor.lvVariables.SelectedItems(0).Text)
                                              Assert.Equal(0, oEditor.lvVariables.SelectedItems(0).Index)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub AddTaskOpensItsEditor()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Automation Tasks")
                                              oUi.OnDialog(Of frmPauseTask)(Sub(f)
                                                                                f.AutomationTaskCommon.txtTaskName.Text = "Wait"
                                                                                f.btnOK.PerformClick()
                                                                            End Sub)
                                              oEditor.ctxmTask_PauseTask.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.IsType(Of PauseTask)(Profile.AutomationTasks(1))
                                              Assert.Equal("Wait", oEditor.lvAutomationTasks.Items(1).Text)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub DuplicateTaskEditsAnIndependentCopy()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Automation Tasks")
                                              oEditor.lvAutomationTasks.Items(0).Selected = True
                                              oUi.OnDialog(Of frmDirectoryTask)(Sub(f) f.btnOK.PerformClick())
                                              oEditor.ctxmAutomationTasks_Duplicate.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal("(Copy of) Home Directory", Profile.AutomationTasks(1).TaskName)
                                              CType(Profile.AutomationTasks(1), DirectoryTask).DirectoryPath = "\other"
                                              Assert.Equal("\home\[UserName]", CType(Profile.AutomationTasks(0), DirectoryTask).DirectoryPath)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub MoveTaskDownKeepsListAndProfileInStep()
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        oConfig.AutomationProfiles(0).AutomationTasks.Add(New PauseTask With {.TaskName = "Wait"})
        WithEditor(oConfig, Sub(oUi, oEditor, oServer)
                                SelectNode(oEditor, "Automation Tasks")
                                oEditor.lvAutomationTasks.Items(0).Selected = True
                                oEditor.ctxmAutomationTasks_MoveDown.PerformClick()
                                Assert.Equal("Wait", Profile.AutomationTasks(0).TaskName)
                                Assert.Equal("Home Directory", oEditor.lvAutomationTasks.Items(1).Text)
                            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteTaskAfterConfirmation()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              SelectNode(oEditor, "Automation Tasks")
                                              oEditor.lvAutomationTasks.Items(0).Selected = True
                                              oUi.OnMessage("Delete Automation Task?", DialogResult.Yes)
                                              oEditor.ctxmAutomationTasks_Delete.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal(0, Profile.AutomationTasks.Count)
                                              Assert.Equal(0, oEditor.lvAutomationTasks.Items.Count)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub ExportedConfigurationImportsBackToTheServer()
        Dim sPath As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".xml")
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              oUi.OnDialog("Save XIA Configuration as file", Sub(f) Ui.ChooseFile(f, sPath))
                                              oEditor.tsSaveAsXML.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal(2, AutomationConfiguration.LoadFromDisk(sPath).AutomationProfiles(0).AutomationVariables.Count)

                                              Profile.ProfileName = "Changed"
                                              oUi.OnMessage("Load From File?", DialogResult.Yes)
                                              oUi.OnDialog("Load XIA Configuration from file", Sub(f) Ui.ChooseFile(f, sPath))
                                              oUi.OnMessage("Configuration Import", DialogResult.OK)
                                              oEditor.mnuFile_ImportConfiguration.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.NotNull(Profile)
                                              Assert.Equal("New Starter", oEditor.tvAutomationProfiles.Nodes(0).Nodes(0).Text)
                                              Assert.True(oServer.Saved)
                                              Assert.NotNull(AutomationConfiguration.LoadFromXML(oServer.ConfigurationXML).AutomationProfiles.FindByName("New Starter"))
                                          End Sub)
        IO.File.Delete(sPath)
    End Sub

    <Fact>
    Public Sub ClearConfigurationEmptiesOnlyTheEditor()
        WithEditor(SampleConfiguration(), Sub(oUi, oEditor, oServer)
                                              oUi.OnMessage("Erase All Settings?", DialogResult.Yes)
                                              oEditor.tsNewConfiguration.PerformClick()
                                              oUi.Until(Function() oUi.AllAnswered)
                                              Assert.Equal(0, modMaster.oConfiguration.AutomationProfiles.Count)
                                              Assert.Equal(0, oEditor.tvAutomationProfiles.Nodes(0).Nodes.Count)
                                              Assert.False(oServer.Saved)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub FailedLoadClosesTheEditorWithoutOfferingToSave()
        Ui.Run(Sub(oUi)
                   modMaster.XIACore = New xiacorews.XIACORE With {.Url = "http://127.0.0.1:1/webservice/xiacore.asmx"}
                   oUi.OnMessage("Error Loading Configuration", DialogResult.OK)
                   Dim oEditor As frmAutomationProfiles = Global.ClientTools.My.MyProject.Forms.frmAutomationProfiles
                   oEditor.ShowDialog()
                   oUi.Until(Function() oEditor.IsDisposed)
                   Assert.DoesNotContain("Save Before Exit?", oUi.Seen)
                   modMaster.XIACore = Nothing
               End Sub)
    End Sub

    <Fact>
    Public Sub AccountPickerCancelSelectsNothing()
        Ui.Run(Sub(oUi)
                   oUi.Dismiss("XIA Client Tools", DialogResult.OK)
                   oUi.OnDialog(Of frmAccountSelector)(Sub(f)
                                                           f.txtSelectedAccounts.Text = "DOMAIN\Helpdesk"
                                                           f.btnCancel.PerformClick()
                                                       End Sub)
                   Dim oSelector As frmAccountSelector = Global.ClientTools.My.MyProject.Forms.frmAccountSelector
                   Assert.Equal(0, oSelector.ShowDialog().Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub VariableSetEditorListsEachVariableOnceWhenReused()
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        oConfig.AutomationProfiles(0).AutomationTasks(0) = NewTask("VariableSetTask")
        WithEditor(oConfig, Sub(oUi, oEditor, oServer)
                                SelectNode(oEditor, "Automation Tasks")
                                oEditor.lvAutomationTasks.Items(0).Selected = True
                                oUi.OnDialog(Of frmVariableSetTask)(Sub(f) f.Close())
                                oEditor.ctxmAutomationTasks_Properties.PerformClick()
                                oUi.Until(Function() oUi.AllAnswered)
                                oUi.OnDialog(Of frmVariableSetTask)(Sub(f)
                                                                        Assert.Equal(2, f.cboVariableName.Items.Count)
                                                                        Assert.Equal("[Department]", f.cboVariableName.Text)
                                                                        f.btnOK.PerformClick()
                                                                    End Sub)
                                oEditor.ctxmAutomationTasks_Properties.PerformClick()
                            End Sub)
    End Sub

    <Fact>
    Public Sub MailboxEditorRefusesAnEmptyTaskName()
        Dim oConfig As AutomationConfiguration = SampleConfiguration()
        oConfig.AutomationProfiles(0).AutomationTasks(0) = New MailboxEnableTask With {.ExchangeOrganisation = "Head Office"}
        Dim sOrganisation As String = Nothing
        WithEditor(oConfig, Sub(oUi, oEditor, oServer)
                                SelectNode(oEditor, "Automation Tasks")
                                oEditor.lvAutomationTasks.Items(0).Selected = True
                                oUi.OnDialog(Of frmMailboxEnable)(Sub(f)
                                                                      ' A newer Exchange version and back again keeps the organisation
                                                                      f.cboExchangeMode.SelectedIndex = 2
                                                                      f.cboExchangeMode.SelectedIndex = 0
                                                                      sOrganisation = f.txtExchangeOrganisation.Text
                                                                      f.AutomationTaskCommon.txtTaskName.Text = ""
                                                                      oUi.OnMessage("Error Committing Data", DialogResult.OK)
                                                                      f.btnOK.PerformClick()
                                                                      f.btnCancel.PerformClick()
                                                                  End Sub)
                                oEditor.ctxmAutomationTasks_Properties.PerformClick()
                                oUi.Until(Function() oUi.AllAnswered)
                                Assert.Equal(New MailboxEnableTask().TaskName, Profile.AutomationTasks(0).TaskName)
                                Assert.Equal("Head Office", sOrganisation)
                            End Sub)
    End Sub

    <Fact>
    Public Sub ServerInformationShowsWhenTheServerListsNoDlls()
        Ui.Run(Sub(oUi)
                   Dim oMaster As New frmMaster
                   modMaster.XIAConnected = True
                   modMaster.oXIAInformation = New xiacorews.XIAServerInformation With {.ServerName = "xia1", .XIAServerVersion = "1.2.1.0", .ConnectedUser = "admin"}
                   modMaster.oXIAConfiguration = New xiacorews.XIAServerConfiguration With {.XIAGeneralSettings = New xiacorews.XIAGeneralSettings With {.XIADescription = "Test server"}}
                   Try
                       oMaster.DisplayServerInformation()
                       Assert.Equal(3, oMaster.lstvXIAInformation.Items.Count)
                       Assert.Equal("XIA Client Tools - Connected to xia1", oMaster.oConnectionStatus.Text)
                   Finally
                       modMaster.XIAConnected = False
                       oMaster.Dispose()
                   End Try
               End Sub)
    End Sub

End Class
