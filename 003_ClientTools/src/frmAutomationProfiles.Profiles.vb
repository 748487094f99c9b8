' Edits the automation configuration held in oConfiguration: it loads it from the server, shows
' its profiles as a tree, lets the user change profiles, access control entries and variables in
' memory, and saves it back to the server or to a local XML file. Each tree node carries a
' NodeAttributes object in its Tag with its node type and profile name. RenderProfile reads that
' Tag to pick the visible view and to set CurrentProfile, which the access control and variable
' methods then read and change. PopulateProfilesList needs oConfiguration to be loaded first. Most
' edits stay in memory until SaveSettings, but ImportConfiguration also writes to the server at
' once.
Imports System.Xml
Imports CALSANEX.XIA.Automation
Imports System.Text
Imports System.IO

Partial Public Class frmAutomationProfiles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only in the failure path of LoadSettings, just before the form closes; nothing in this
    ''' file resets it.
    ''' </summary>
    Private bLoadFailed As Boolean = False

    ''' <summary>
    ''' Fetches the configuration XML from the server and parses it into oConfiguration, replacing
    ''' whatever was there, then rebuilds the tree; mnuFile_Open calls it.
    ''' </summary>
    Private Sub LoadSettings()
        Try
            modMaster.LogEvent("Starting to Load Settings...")
            Cursor = Cursors.WaitCursor
            modMaster.LogEvent("Requesting Configuration from XIA Server")
            ' If parsing throws, oConfiguration keeps its previous value and the Catch below runs.
            oConfiguration = AutomationConfiguration.LoadFromXML(XIACore.GET_XIAAutomationConfiguration)
            modMaster.LogEvent("Configuration Loaded", TraceEventType.Information)
            ' A failure in this second server call also reaches the Catch and closes the form,
            ' even though oConfiguration has already been replaced.
            modMaster.LogEvent("XIA Server Reports Server Name of " & XIACore.GET_XIAServerInformation.ServerName)


            ' The tree is rebuilt only after both server calls succeed.
            PopulateProfilesList()
        Catch ex As Exception
            modMaster.LogEvent("Could not Load Configuration File: " & ex.Message, TraceEventType.Information)
            MessageBox.Show("Could not load configuration file: " & ex.Message, "Error Loading Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The form cannot work without a configuration, so a failed load closes it without
            ' offering to save: a save would send the empty or stale in-memory configuration over
            ' the server's. The Finally block still restores the cursor.
            bLoadFailed = True
            Me.Close()
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Serializes all of oConfiguration and sends it to the server, which overwrites the server's
    ''' copy without asking first. On failure the in-memory configuration is kept, so the user can
    ''' try again.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            Cursor = Cursors.WaitCursor

            Dim ConfigXML As String = oConfiguration.ReturnConfigurationXML
            XIACore.SET_XIAAutomationConfiguration(ConfigXML)
            MessageBox.Show("Save complete", "Save Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("XIA could not save the configuration: " & System.Environment.NewLine & ex.Message, "Error Saving Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current configuration to a local XML file chosen by the user; the server copy is
    ''' not touched.
    ''' </summary>
    Private Sub SaveSettingsAs()
        Try
            Dim ConfigXML As String
            Dim MySaveFileDialog As New Windows.Forms.SaveFileDialog

            Cursor = Cursors.WaitCursor
            MySaveFileDialog.Title = "Save XIA Configuration as file"
            MySaveFileDialog.Filter = "XML Configuration Files|*.xml"
            ' The dialog result is ignored: a cancel is detected by FileName still being empty,
            ' which works because a new dialog is created on each call.
            MySaveFileDialog.ShowDialog()
            ' The cursor is reset here, before the early exit below, because this method has no
            ' Finally block.
            Cursor = Cursors.Default

            If MySaveFileDialog.FileName = "" Then Exit Sub

            ConfigXML = oConfiguration.ReturnConfigurationXML

            ' This StreamWriter constructor creates the file or overwrites an existing one, and
            ' the Using block disposes the writer even if Write throws.
            Using MyStreamWriter As StreamWriter = New StreamWriter(MySaveFileDialog.FileName)
                MyStreamWriter.Write(ConfigXML)
                MyStreamWriter.Close()
                MyStreamWriter.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Could not save file: " & ex.Message, "Error Saving File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub mnuFileSaveAs_Click() Handles mnuFileSaveAs.Click, tsSaveAsXML.Click
        SaveSettingsAs()
    End Sub
    Private Sub mnuFile_ImportConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ImportConfiguration.Click
        ImportConfiguration()
    End Sub
    ''' <summary>
    ''' Replaces the whole configuration with one read from a file and pushes it to the server
    ''' immediately, unlike the other edits, which wait for SaveSettings.
    ''' </summary>
    Private Sub ImportConfiguration()
        Dim ConfigXML As String = ""
        Try

            If MessageBox.Show("Warning this will replace the entire Automation Configuration using the Source file that you specify." & System.Environment.NewLine & System.Environment.NewLine & "Would you like to proceed?", "Load From File?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            Dim MyOFD As New System.Windows.Forms.OpenFileDialog

            Cursor = Cursors.WaitCursor
            MyOFD.Title = "Load XIA Configuration from file"
            MyOFD.Filter = "XML Configuration Files|*.xml"
            MyOFD.ShowDialog()
            Cursor = Cursors.Default

            If MyOFD.FileName = "" Then Exit Sub

            ' If LoadFromDisk throws, the memory and the server stay unchanged; if the server call
            ' below throws, oConfiguration has already been replaced but the tree still shows the
            ' old profiles.
            oConfiguration = AutomationConfiguration.LoadFromDisk(MyOFD.FileName)
            XIACore.SET_XIAAutomationConfiguration(oConfiguration.ReturnConfigurationXML)
            PopulateProfilesList()
            MessageBox.Show("Configuration Import Complete.", "Configuration Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Could not load data from file: " & Environment.NewLine & "" & ConfigXML & "" & Environment.NewLine & ex.Message, "Error Loading File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the tree from oConfiguration. The root uses image 16, or 13 when
    ''' selected, and each profile node gets three children that use one image for both states:
    ''' Access Control (4), Variables (3) and Automation Tasks (25). A ProfileName that matches a
    ''' profile without regard to case selects and expands that profile; otherwise the root stays
    ''' selected.
    ''' </summary>
    Public Sub PopulateProfilesList(Optional ByVal ProfileName As String = "")
        modMaster.LogEvent("Populating list of Automation Profiles", Diagnostics.TraceEventType.Information)
        tvAutomationProfiles.Nodes.Clear()

        Dim oAPNode As TreeNode = AddProfileNode(Nothing, "Automation Profiles", 16, 13, frmAutomationProfiles.NodeType.RootNode, "")
        Dim oProfileNode As TreeNode
        Dim oACNode As TreeNode
        Dim oProfile As AutomationProfile
        ' After Nodes.Clear nothing is selected, so this assignment raises AfterSelect and renders
        ' the root view; the root stays selected when no profile matches ProfileName.
        tvAutomationProfiles.SelectedNode = oAPNode
        For Each oProfile In oConfiguration.AutomationProfiles
            oProfileNode = AddProfileNode(oAPNode, oProfile.ProfileName, 16, 13, NodeType.ProfileNode, oProfile.ProfileName)
            oACNode = AddProfileNode(oProfileNode, "Access Control", 4, frmAutomationProfiles.NodeType.AccessControlNode, oProfile.ProfileName)
            AddProfileNode(oProfileNode, "Variables", 3, frmAutomationProfiles.NodeType.VariablesNode, oProfile.ProfileName)
            AddProfileNode(oProfileNode, "Automation Tasks", 25, frmAutomationProfiles.NodeType.AutomationTasksNode, oProfile.ProfileName)
            ' Example: ProfileName "daily" selects a profile named "Daily". If several names
            ' match, the loop keeps going, so the last match stays selected.
            If oProfile.ProfileName.ToLower = ProfileName.ToLower Then
                tvAutomationProfiles.SelectedNode = oProfileNode
                oProfileNode.Expand()
            End If
        Next

        ' The root is expanded so that all profile nodes are visible after each rebuild.
        oAPNode.Expand()

        ToggleProfileControls()

        modMaster.LogEvent("Population of Automation Profiles complete", Diagnostics.TraceEventType.Information)
    End Sub
    Private Sub tvAutomationProfiles_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvAutomationProfiles.AfterSelect
        RenderProfile()
    End Sub
    ''' <summary>
    ''' Hides all five views, shows the one for the selected node's type, and sets CurrentProfile.
    ''' When nothing is selected, as after a click on empty space, it shows the root panel with
    ''' CurrentProfile cleared, which disables the profile commands.
    ''' </summary>
    Private Sub RenderProfile()
        Try

            If tvAutomationProfiles.SelectedNode Is Nothing Then

                CurrentProfile = Nothing
                HideControls()

                panelAutomationProfiles.Visible = True

                ToggleProfileControls()
                Exit Sub
            End If

            'Flow Control

            Dim oNodeAttributes As NodeAttributes = CType(tvAutomationProfiles.SelectedNode.Tag, NodeAttributes)

            ' Everything is hidden first so that the Select Case below leaves only one view
            ' visible.
            HideControls()

            Select Case oNodeAttributes.NodeType
                Case NodeType.RootNode
                    panelAutomationProfiles.Visible = True

                Case NodeType.AccessControlNode
                    lstvAccessControls.Visible = True

                Case NodeType.ProfileNode
                    panelAutomationProfile.Visible = True

                Case NodeType.VariablesNode
                    lvVariables.Visible = True

                Case NodeType.AutomationTasksNode
                    lvAutomationTasks.Visible = True

                Case Else
                    ' The Catch below reports this; the views stay hidden and CurrentProfile keeps
                    ' its old value.
                    Throw New ApplicationException("Unknown Node Type Attribute: " & oNodeAttributes.NodeType.ToString)
            End Select

            'Load the correct details

            Select Case oNodeAttributes.NodeType
                Case NodeType.RootNode
                    ' The root belongs to no profile, so CurrentProfile is cleared.
                    CurrentProfile = Nothing
                Case Else
                    ' Child nodes store their parent's profile name, so selecting Variables under
                    ' profile X also sets CurrentProfile to X.
                    CurrentProfile = oConfiguration.AutomationProfiles.FindByName(oNodeAttributes.ProfileName)

                    ' This runs for every node type except the root, the profile node included.
                    GenerateProfileView()
            End Select

            ToggleProfileControls()
        Catch ex As Exception
            MessageBox.Show("An unexpected error occurred when selecting the AutomationProfile node: " & ex.Message, "Unexpected Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A new view has to be added here as well as to the Select Case in RenderProfile, or it can
    ''' stay visible next to another one.
    ''' </summary>
    Private Sub HideControls()
        lvAutomationTasks.Visible = False
        lstvAccessControls.Visible = False
        lvVariables.Visible = False
        panelAutomationProfiles.Visible = False
        panelAutomationProfile.Visible = False
    End Sub

    ''' <summary>
    ''' Adds a node at the top level of the tree, using the same image whether it is selected or
    ''' not.
    ''' </summary>
    Private Function AddProfileNode(ByVal NodeText As String, ByVal ImageIndex As Integer, ByVal NodeType As NodeType, ByVal ProfileName As String) As TreeNode
        Return AddProfileNode(Nothing, NodeText, ImageIndex, ImageIndex, NodeType, ProfileName)
    End Function

    ''' <summary>
    ''' Adds a node under oParentNode, using the same image whether it is selected or not.
    ''' </summary>
    Private Function AddProfileNode(ByVal oParentNode As TreeNode, ByVal NodeText As String, ByVal ImageIndex As Integer, ByVal NodeType As NodeType, ByVal ProfileName As String) As TreeNode
        Return AddProfileNode(oParentNode, NodeText, ImageIndex, ImageIndex, NodeType, ProfileName)
    End Function
    ''' <summary>
    ''' Creates the node under oParentNode, or at the top level when it is Nothing, and attaches a
    ''' NodeAttributes Tag. Every node built here has that Tag, which RenderProfile,
    ''' ToggleProfileControls and the profile commands cast without checking.
    ''' </summary>
    Private Function AddProfileNode(ByVal oParentNode As TreeNode, ByVal NodeText As String, ByVal ImageIndex As Integer, ByVal SelectedImageIndex As Integer, ByVal NodeType As NodeType, ByVal ProfileName As String) As TreeNode
        Dim oTreeNode As TreeNode
        If oParentNode Is Nothing Then
            oTreeNode = tvAutomationProfiles.Nodes.Add(NodeText)
        Else
            oTreeNode = oParentNode.Nodes.Add(NodeText)
        End If

        oTreeNode.ImageIndex = ImageIndex
        oTreeNode.SelectedImageIndex = SelectedImageIndex

        Dim oNodeAttributes As NodeAttributes = New NodeAttributes()
        oNodeAttributes.NodeType = NodeType
        oNodeAttributes.ProfileName = ProfileName
        oTreeNode.Tag = oNodeAttributes
        Return oTreeNode
    End Function
    ''' <summary>
    ''' Selects the node under the pointer on any button press, so a right-click aims the context
    ''' menu at that node. A click on empty space selects Nothing. The direct RenderProfile call
    ''' refreshes the view even when the node is already selected, when AfterSelect does not fire.
    ''' </summary>
    Private Sub tvAutomationProfiles_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvAutomationProfiles.MouseDown
        tvAutomationProfiles.SelectedNode = tvAutomationProfiles.HitTest(e.X, e.Y).Node
        RenderProfile()
    End Sub

    ''' <summary>
    ''' Replaces the configuration in memory only; the server keeps its copy until SaveSettings
    ''' runs.
    ''' </summary>
    Private Sub mnuFile_NewConfiguration_Click() Handles mnuFile_NewConfiguration.Click, tsNewConfiguration.Click
        If System.Windows.Forms.MessageBox.Show("WARNING: Creating a new configuration will completely erase all current Automation Settings." & System.Environment.NewLine & System.Environment.NewLine & "Would you like to Proceed?", _
                       "Erase All Settings?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            oConfiguration = New AutomationConfiguration
            PopulateProfilesList()
        Catch ex As Exception
            MessageBox.Show("Could not create a new configuration" & ex.Message, "Configuration Creation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub mnuFile_Close_Click() Handles mnuFile_Close.Click
        Me.Close()
    End Sub
    Private Sub DeleteProfile_Click() Handles ctxmProfiles_Delete.Click, mnuEdit_DeleteProfile.Click
        DeleteProfile()
    End Sub
    ''' <summary>
    ''' The prompt shows the name from the selected node's Tag but removes CurrentProfile; the two
    ''' agree because RenderProfile sets CurrentProfile from that same Tag. With no node selected,
    ''' the cast throws and the Catch reports it. The removal stays in memory until saved.
    ''' </summary>
    Public Sub DeleteProfile()
        Try
            Dim oNodeAttributes As NodeAttributes = CType(tvAutomationProfiles.SelectedNode.Tag, NodeAttributes)
            Dim Result As System.Windows.Forms.DialogResult

            Result = MessageBox.Show("Delete Profile: " & oNodeAttributes.ProfileName & "?", "Delete Profile", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = Windows.Forms.DialogResult.Yes Then
                oConfiguration.AutomationProfiles.Remove(CurrentProfile)
                PopulateProfilesList()
            End If
        Catch ex As Exception
            MessageBox.Show("Cannot remove current Profile: " & ex.Message, "Cannot Remove Profile", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub AddProfile_Click() Handles ctxmProfiles_New.Click, mnuEdit_AddProfile.Click, lnkCreateAutomationProfile.LinkClicked, pbCreateAutomationProfile.Click
        NewProfile()
    End Sub
    ''' <summary>
    ''' Asks for a name, adds a profile under that name and rebuilds the tree with the new profile
    ''' selected.
    ''' </summary>
    Public Sub NewProfile()
        Try
            XIAInputBox.InputTitle = "Please enter the Automation Profile Name"
            XIAInputBox.ShowDialog()
            If XIAInputBox.DialogResult = DialogResult.OK Then
                ' This check comes after the dialog, so the user has already typed a name before a
                ' missing configuration is reported.
                If oConfiguration Is Nothing Then Throw New ApplicationException("The Configuration is not loaded")
                oConfiguration.AutomationProfiles.Add(XIAInputBox.InputResult)
                PopulateProfilesList(XIAInputBox.InputResult)
            End If
        Catch ex As Exception
            MessageBox.Show("Error creating Automation Profile: " & ex.Message, "Error creating Automation Profile", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub RenameProfile_Click() Handles ctxmProfiles_Rename.Click, mnuEdit_RenameProfile.Click
        RenameProfile()
    End Sub
    ''' <summary>
    ''' Renames the profile of the selected node after checking that the new name is not already in
    ''' use, then rebuilds the tree with the renamed profile selected.
    ''' </summary>
    Public Sub RenameProfile()
        Dim oNodeAttributes As NodeAttributes = CType(tvAutomationProfiles.SelectedNode.Tag, NodeAttributes)

        ' The root's Tag holds ProfileName "", and in VB "" = Nothing is True, so the method does
        ' nothing for the root node.
        If oNodeAttributes.ProfileName = Nothing Then Exit Sub

        XIAInputBox.InputTitle = "Enter the new profile name"
        XIAInputBox.txtInputBox.Text = oNodeAttributes.ProfileName
        XIAInputBox.ShowInputBox()

        If XIAInputBox.DialogResult = Windows.Forms.DialogResult.OK Then

            Dim NewProfileName As String = XIAInputBox.InputResult

            ' The check compares without regard to case and includes the profile being renamed, so
            ' a rename from "Daily" to "DAILY" is rejected.
            For Each oProfile As AutomationProfile In oConfiguration.AutomationProfiles
                If oProfile.ProfileName.ToUpper = NewProfileName.ToUpper Then
                    MessageBox.Show("The specified Profile name is already in use", "Cannot Rename Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next

            'Load the soon to be old profile
            oConfiguration.AutomationProfiles.FindByName(oNodeAttributes.ProfileName).ProfileName = NewProfileName
            PopulateProfilesList(NewProfileName)
        End If

    End Sub
    Private Sub mnuEdit_CopyProfile_Click() Handles ctxmProfiles_Copy.Click, mnuEdit_CopyProfile.Click, tsCopyProfile.Click
        CopyProfile()
    End Sub

    ''' <summary>
    ''' Copies the selected profile under a new name that must not already be in use, compared
    ''' without regard to case as in RenameProfile. The copy comes from
    ''' AutomationConfiguration.CloneObject and is renamed before it is added, so the source keeps
    ''' its name.
    ''' </summary>
    Public Sub CopyProfile()
        Try
            Dim oNodeAttributes As NodeAttributes = CType(tvAutomationProfiles.SelectedNode.Tag, NodeAttributes)

            ' As in RenameProfile, the root's empty ProfileName equals Nothing, so the root is
            ' skipped.
            If oNodeAttributes.ProfileName = Nothing Then Exit Sub

            XIAInputBox.InputTitle = "Enter the new Profile name"
            XIAInputBox.ShowInputBox()
            If XIAInputBox.DialogResult = DialogResult.OK Then
                Dim NewProfileName As String = XIAInputBox.InputResult

                For Each oExistingProfile As AutomationProfile In oConfiguration.AutomationProfiles
                    If oExistingProfile.ProfileName.ToUpper = NewProfileName.ToUpper Then
                        MessageBox.Show("The specified Profile name is already in use", "Cannot Rename Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next

                Dim oProfileToCopy As AutomationProfile = oConfiguration.AutomationProfiles.FindByName(oNodeAttributes.ProfileName)
                Dim oProfile As AutomationProfile = CType(AutomationConfiguration.CloneObject(oProfileToCopy), AutomationProfile)
                oProfile.ProfileName = NewProfileName
                oConfiguration.AutomationProfiles.Add(oProfile)
                PopulateProfilesList(NewProfileName)
            End If
        Catch ex As Exception
            ShowError("Unexpected Error", "Could not copy profile", ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the profile commands only when a profile node itself is selected; its Access
    ''' Control, Variables and Tasks children disable them even though they carry a profile name. It
    ''' runs after each rebuild, each render and whenever the context menu opens.
    ''' </summary>
    Private Sub ToggleProfileControls()
        Dim ToggleOn As Boolean = False
        If tvAutomationProfiles.SelectedNode IsNot Nothing Then
            Dim oNodeAttributes As NodeAttributes = CType(tvAutomationProfiles.SelectedNode.Tag, NodeAttributes)
            ToggleOn = (oNodeAttributes.NodeType = NodeType.ProfileNode)
        End If
        mnuEdit_CopyProfile.Enabled = ToggleOn
        mnuEdit_DeleteProfile.Enabled = ToggleOn
        mnuEdit_RenameProfile.Enabled = ToggleOn
        ctxmProfiles_Copy.Enabled = ToggleOn
        ctxmProfiles_Delete.Enabled = ToggleOn
        ctxmProfiles_Rename.Enabled = ToggleOn
        ctxmProfiles_Properties.Enabled = ToggleOn
        tsCopyProfile.Enabled = ToggleOn

    End Sub

    Private Sub ctxmProfiles_Opening() Handles ctxmProfiles.Opening
        ToggleProfileControls()
    End Sub

    ''' <summary>
    ''' Passes CurrentProfile, which is set whenever this menu item is enabled, because
    ''' ToggleProfileControls enables it only for profile nodes.
    ''' </summary>
    Private Sub lnkConfigureAutomationProfile_LinkClicked() Handles ctxmProfiles_Properties.Click
        frmProfileProperties.RenderSettings(CurrentProfile)
        frmProfileProperties.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads from the server, which drops unsaved in-memory edits without asking; if the load
    ''' fails, LoadSettings closes the form.
    ''' </summary>
    Private Sub mnuFile_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Open.Click
        LoadSettings()
    End Sub

    Private Sub mnuHelp_ShowLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_ShowLogs.Click
        ShowLogFolder()
    End Sub

    Private Sub mnuHelp_Contents_Click() Handles lnkHelpAutomationProfile.LinkClicked, lnkHelpAutomationProfiles.LinkClicked, pbHelpAutomationProfiles.Click, mnuHelp_Contents.Click, tsHelp.Click
        FormSupport.ShowHelp()
    End Sub

    Private Sub mnuFile_Save_Click() Handles mnuFile_Save.Click, tsSave.Click
        SaveSettings()
    End Sub

    Private Sub mnuHelp_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_About.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from CurrentProfile, one row per entry: the account name with image 4,
    ''' then the access type as text. CurrentProfile must be set.
    ''' </summary>
    Public Sub GenerateAccessControls()
        lstvAccessControls.Items.Clear()
        For Each oAccessControlEntry As AccessControlEntry In CurrentProfile.AccessControl.AccessControlEntries
            With lstvAccessControls.Items.Add(oAccessControlEntry.AccountName, 4)
                .SubItems.Add(oAccessControlEntry.AccessType.ToString())
            End With
        Next
        modMaster.LogEvent("Generating Access Controls Complete", Diagnostics.TraceEventType.Information)
    End Sub

    Private Sub ctxmAccessControls_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmAccessControls.Opening
        FormSupport.ConfigureContextMenu(ctxmAccessControls, lstvAccessControls)
    End Sub

    ''' <summary>
    ''' The list is rebuilt after the dialog closes, whatever its result, so any change the dialog
    ''' made to the profile shows at once.
    ''' </summary>
    Private Sub ctxmAccessControl_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAccessControl_New.Click
        frmAccessControl.UpdateExisting = False
        frmAccessControl.ShowDialog()
        GenerateAccessControls()
    End Sub

    Private Sub ctxmAccessControl_Properties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAccessControl_Properties.Click
        EditSelectedAccessControl()
    End Sub
    ''' <summary>
    ''' The row text is the account name; it identifies the entry for the dialog here and for
    ''' RemoveByName in DeleteAccessControl. Only the first selected row is used.
    ''' </summary>
    Private Sub EditSelectedAccessControl()
        If lstvAccessControls.SelectedItems.Count = 0 Then Exit Sub
        frmAccessControl.UpdateExistingAccountName = lstvAccessControls.SelectedItems(0).Text
        frmAccessControl.UpdateExisting = True
        frmAccessControl.ShowDialog()

        GenerateAccessControls()
    End Sub
    Private Sub lstvAccessControls_DoubleClick() Handles lstvAccessControls.DoubleClick
        EditSelectedAccessControl()
    End Sub

    ''' <summary>
    ''' Delete removes the selected entry and Enter opens it for editing; both do nothing when no
    ''' row is selected.
    ''' </summary>
    Private Sub lstvAccessControls_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstvAccessControls.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteAccessControl()
        End If
        If e.KeyCode = Keys.Enter Then
            EditSelectedAccessControl()
        End If
    End Sub
    Private Sub DeleteAccessControl()
        If lstvAccessControls.SelectedItems.Count = 0 Then Exit Sub
        If MessageBox.Show("Are you sure you want to remove Access Control Entry: " + lstvAccessControls.SelectedItems(0).Text, "Remove Access Control Entry", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                CurrentProfile.AccessControl.AccessControlEntries.RemoveByName(lstvAccessControls.SelectedItems(0).Text)
                GenerateAccessControls()
            Catch ex As Exception
                MessageBox.Show("Cannot Delete Access Control Entry: " & ex.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    Private Sub ctxmAccessControl_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAccessControl_Delete.Click
        DeleteAccessControl()
    End Sub

    ''' <summary>
    ''' Rebuilds the variable list from CurrentProfile: the name with image 3, the display name, and
    ''' the hidden flag as text such as "True". On error the list may be left partly filled.
    ''' </summary>
    Public Sub GenerateAutomationVariables()
        Try
            lvVariables.Items.Clear()
            With lvVariables
                For Each oAutomationVariable As AutomationVariable In CurrentProfile.AutomationVariables
                    Dim oListViewItem As ListViewItem = lvVariables.Items.Add(oAutomationVariable.VariableName, 3)
                    oListViewItem.SubItems.Add(oAutomationVariable.VariableDisplayName.ToString)
                    oListViewItem.SubItems.Add(oAutomationVariable.HiddenVariable.ToString)
                Next
            End With
        Catch ex As Exception
            ShowError("Error Generating Automation Variables", "XIA ecountered and error when Generating the Automation Variables " & ex.Message, ex, Nothing)
        End Try
    End Sub

    Private Sub ctxmVariables_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmVariables.Opening
        ToggleVariableControls()
    End Sub

    Private Sub lstvVariables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvVariables.SelectedIndexChanged
        ToggleVariableControls()
    End Sub
    ''' <summary>
    ''' Enables the item commands only when a row is selected, and the move commands by position.
    ''' Example with three rows: at index 0 Up is off and Down is on; at index 2 Up is on and Down
    ''' is off. With one row, index 0 is both the first and the last index, so the early exit gives
    ''' the same result.
    ''' </summary>
    Private Sub ToggleVariableControls()
        With lvVariables
            Dim EnableControls As Boolean = (.SelectedItems.Count <> 0)
            ctxmVariables_Delete.Enabled = EnableControls
            ctxmVariables_Properties.Enabled = EnableControls
            ctxmVariablesMoveUp.Enabled = EnableControls
            ctxmVariablesMoveDown.Enabled = EnableControls
            ctxmVariables_FindReferences.Enabled = EnableControls

            If EnableControls Then
                If .Items.Count = 1 Then
                    ctxmVariablesMoveUp.Enabled = False
                    ctxmVariablesMoveDown.Enabled = False
                    Exit Sub
                End If
                ctxmVariablesMoveUp.Enabled = (.SelectedItems(0).Index <> 0)
                ctxmVariablesMoveDown.Enabled = (.SelectedItems(0).Index <> .Items.Count - 1)
            End If

        End With
    End Sub
    ''' <summary>
    ''' The list is rebuilt after the dialog closes, whatever its result.
    ''' </summary>
    Private Sub ctxmVariables_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmVariables_New.Click
        frmVariable.UpdateExisting = False
        frmVariable.ShowDialog()
        GenerateAutomationVariables()
    End Sub

    Private Sub ctxmVariables_Properties_Click() Handles ctxmVariables_Properties.Click
        EditSelectedVariable()
    End Sub

    ''' <summary>
    ''' Opens the variable dialog for the first selected row, identified by the variable name in its
    ''' text, and then rebuilds the list.
    ''' </summary>
    Public Sub EditSelectedVariable()
        If lvVariables.SelectedItems.Count = 0 Then Exit Sub
        frmVariable.UpdateExistingVariableName = lvVariables.SelectedItems(0).Text
        frmVariable.UpdateExisting = True
        frmVariable.ShowDialog()
        GenerateAutomationVariables()
    End Sub
    Private Sub lstvVariables_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvVariables.DoubleClick
        EditSelectedVariable()
    End Sub
    Private Sub ctxmVariables_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmVariables_Delete.Click
        DeleteVariable()
    End Sub
    Private Sub lstvVariables_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvVariables.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteVariable()
        End If
        If e.KeyCode = Keys.Enter Then
            EditSelectedVariable()
        End If
    End Sub

    ''' <summary>
    ''' This reads SelectedItems(0) without checking; the menu item is enabled only while a row is
    ''' selected, through ToggleVariableControls. Each usage string becomes one line of the message.
    ''' </summary>
    Private Sub ctxmVariables_FindReferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmVariables_FindReferences.Click
        Dim VariableName As String = lvVariables.SelectedItems(0).Text
        If CurrentProfile.VariableUsage(VariableName).Count <> 0 Then
            Dim oStringBuilder As StringBuilder = New StringBuilder()
            For Each Msg As String In CurrentProfile.VariableUsage(VariableName)
                oStringBuilder.AppendLine(Msg)
            Next
            MessageBox.Show("This Automation Variable is in use in this Automation Profile in the follow location(s): " & Environment.NewLine & Environment.NewLine & oStringBuilder.ToString, "Variable References", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            MessageBox.Show("There are no references found for Variable: " & VariableName, "Variable References", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

End Class
