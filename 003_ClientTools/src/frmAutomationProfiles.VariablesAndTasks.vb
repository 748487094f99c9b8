' Manages the variables and automation tasks of currentProfile through two list views, their
' context menus and the keyboard. Row positions in lvAutomationTasks are treated as positions in
' currentProfile.AutomationTasks, so every change to the collection is mirrored in the list,
' either by a full rebuild in GenerateAutomationTasks or by an in-place row swap or removal.
' Adding or duplicating a task appends it, rebuilds the list, selects the last row and opens its
' editor. Editing picks a settings dialog by the task's runtime class name, then
' ConfigureCurrentItem refreshes that row's status and colour.
Imports CALSANEX.XIA

Partial Public Class frmAutomationProfiles

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses deletion while VariableUsage reports any location for the selected name and lists
    ''' those locations, one per line. Otherwise it asks for confirmation, removes the variable by
    ''' name and rebuilds the variables list. Only the first selected row is used.
    ''' </summary>
    Public Sub DeleteVariable()
        ' Check if anything is selected
        If lvVariables.SelectedItems.Count = 0 Then Return

        ' Check if this Variable is anywhere on the Profile
        Dim sVariableName As String = lvVariables.SelectedItems(0).Text
        ' VariableUsage is called here for the count and again below to enumerate, so each string
        ' it returns becomes one line of the warning.
        If currentProfile.VariableUsage(sVariableName).Count <> 0 Then
            Dim oBuilder As New System.Text.StringBuilder
            For Each sLine As String In currentProfile.VariableUsage(sVariableName)
                oBuilder.AppendLine(sLine)
            Next

            ' Display it
            MessageBox.Show("This Automation Variable is already in use in this Automation Profile in the follow location(s): " & System.Environment.NewLine & System.Environment.NewLine & oBuilder.ToString, "Variable in use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Confirm removal
        Select Case MessageBox.Show("Are you sure you want to remove Variable Entry: " & sVariableName, _
            "Remove Variable Entry", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Only No leaves early. A Yes falls through to the removal below.
            Case DialogResult.No
                Exit Sub
        End Select

        ' A failure in removal or in the rebuild is shown to the user instead of propagating. If
        ' RemoveByName throws, the list is not regenerated.
        Try
            ' remove Variable
            currentProfile.AutomationVariables.RemoveByName(lvVariables.SelectedItems(0).Text)

            ' Regenerate Variables List View
            GenerateAutomationVariables()

        Catch ex As Exception
            MessageBox.Show("XIA Cannot Delete the Variable Entry: " & ex.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
#Region " Variables: Pop-up menu "

    Private Sub ctxmVariablesMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmVariablesMoveUp.Click
        MoveVariable(OrderDirection.Up)
    End Sub


    Private Sub ctxmVariablesMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmVariablesMoveDown.Click
        MoveVariable(OrderDirection.Down)
    End Sub

    ''' <summary>
    ''' The index returned by OrderVariableUp/Down is kept because GenerateAutomationVariables
    ''' replaces every row, so the moved variable has to be reselected by position afterwards. That
    ''' index must be a valid row in lvVariables.
    ''' </summary>
    Private Sub MoveVariable(ByVal Direction As OrderDirection)
        ' Make sure somehting is selected
        If lvVariables.SelectedItems.Count = 0 Then Exit Sub

        ' Stays 0 if Direction is neither Up nor Down, in which case the first row gets
        ' reselected.
        Dim iIndex As Integer
        If Direction = OrderDirection.Up Then iIndex = currentProfile.AutomationVariables.OrderVariableUp(lvVariables.SelectedItems(0).Text)
        If Direction = OrderDirection.Down Then iIndex = currentProfile.AutomationVariables.OrderVariableDown(lvVariables.SelectedItems(0).Text)

        ' Regenerate List
        GenerateAutomationVariables()

        ' Reselect item that was moveD
        lvVariables.SelectedItems.Clear()
        ' The list gets focus before the row is selected, so the reselected row shows as the
        ' active selection.
        lvVariables.Focus()
        lvVariables.Items(iIndex).Selected = True
        lvVariables.Items(iIndex).Focused = True
    End Sub

#End Region

#Region " Automation Task: List "
    ' Lists

    ' control variables

    Private Sub GenerateAutomationTasks()
        ' Kill entire list
        lvAutomationTasks.Items.Clear()

        ' Create new ListItem
        Dim oListItem As ListViewItem
        ' Rows are added in collection order, so row N is task N. ConfigureCurrentItem,
        ' OrderAutomationTask, DeleteAutomationTask, EditAutomationTask and the last-row selection
        ' after adding all rely on that.
        Dim sType As String

        ' Generate list
        For Each oTask As Automation.AutomationTask In currentProfile.AutomationTasks
            ' Create New Listitem
            oListItem = lvAutomationTasks.Items.Add(oTask.TaskName)

            ' Try and add the configuration information
            If Not oTask.TaskEnabled Then
                ' Task is not enabled
                oListItem.SubItems.Add("Not Enabled")
                ' Enabled is tested before configured, so a disabled task shows "Not Enabled" even
                ' when it is also unconfigured. The status text is always subitem 1, which
                ' ConfigureCurrentItem later overwrites.
                oListItem.ForeColor = Color.DarkGray
            ElseIf Not oTask.IsConfigured Then
                ' Task is not configured yet
                oListItem.SubItems.Add("Not Configured")
                oListItem.ForeColor = Color.Red
            Else
                ' Task if fully configured
                oListItem.SubItems.Add("Configured")
            End If

            ' Get class type
            sType = oTask.GetType.Name
            ' Matching is on the bare class name without namespace. Both variable tasks share
            ' image 3. An unlisted type still gets its row but keeps the default image, and the
            ' warning appears again every time the list is rebuilt.
            Select Case sType
                Case "MailboxEnableTask" : oListItem.ImageIndex = 0
                Case "DirectoryTask" : oListItem.ImageIndex = 1
                Case "OUCreateTask" : oListItem.ImageIndex = 22
                Case "GroupCreateTask" : oListItem.ImageIndex = 15
                Case "AccountCreateTask" : oListItem.ImageIndex = 23
                Case "ApplicationTask" : oListItem.ImageIndex = 19
                Case "EmailTask" : oListItem.ImageIndex = 18
                Case "DirectoryMoveTask" : oListItem.ImageIndex = 24
                Case "VariableSetTask" : oListItem.ImageIndex = 3
                Case "VariableSubStringTask" : oListItem.ImageIndex = 3
                Case "PlugInTask" : oListItem.ImageIndex = 27
                Case "PauseTask" : oListItem.ImageIndex = 28
                Case "PasswordResetTask" : oListItem.ImageIndex = 29
                Case Else
                    ' Unknown type!
                    MessageBox.Show("Unknown AutomationTask: " & sType, "Unknown AutomationTask", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Refreshes only the selected row from the task at the same index, without rebuilding the
    ''' list, so the selection and scroll position survive. EditAutomationTask calls it from its
    ''' Finally block after each edit attempt.
    ''' </summary>
    Private Sub ConfigureCurrentItem()
        ' make sure an item is selected
        If lvAutomationTasks.SelectedItems.Count = 0 Then
            MessageBox.Show("There is no item to Configure")
            Exit Sub
        End If

        ' Get Automationtask and the item
        Dim oTaskItem As ListViewItem = lvAutomationTasks.SelectedItems(0)
        Dim oTask As Automation.AutomationTask = currentProfile.AutomationTasks(oTaskItem.Index)

        ' Update item
        oTaskItem.Text = oTask.TaskName
        ' The colour is reset first so that a task which has become configured or enabled loses an
        ' earlier red or gray. A freshly generated row starts with the default colour instead.
        oTaskItem.ForeColor = Color.Black


        If Not oTask.TaskEnabled Then
            ' Task is not enabled
            oTaskItem.SubItems(1).Text = "Not Enabled"
            oTaskItem.ForeColor = Color.DarkGray
        ElseIf Not oTask.IsConfigured Then
            ' Task is not configured yet
            oTaskItem.SubItems(1).Text = "Not Configured"
            oTaskItem.ForeColor = Color.Red
        Else
            ' Task if fully configured
            oTaskItem.SubItems(1).Text = "Configured"
        End If
    End Sub
#End Region

#Region " Automation Tasks: Pop-up Menu Events "


    ''' <summary>
    ''' Each task menu item creates a new task of one type and hands it to AddTaskToList, which
    ''' stores it, shows it and opens its editor.
    ''' </summary>
    Private Sub ctxmTask_CreateAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_CreateAccount.Click
        AddTaskToList(New Automation.AccountCreateTask)
    End Sub


    Private Sub ctxmTask_DirectoryTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_DirectoryTask.Click
        AddTaskToList(New Automation.DirectoryTask)
    End Sub

    Private Sub ctxmTask_MailboxEnableTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_MailboxEnableTask.Click
        AddTaskToList(New Automation.MailboxEnableTask)
    End Sub

    Private Sub ctxmTask_GroupCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_GroupCreateTask.Click
        AddTaskToList(New Automation.GroupCreateTask)
    End Sub

    Private Sub ctxmTask_CreateOUTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_CreateOUTask.Click
        AddTaskToList(New Automation.OUCreateTask)
    End Sub

    Private Sub ctxm_ApplicationTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxm_ApplicationTask.Click
        AddTaskToList(New Automation.ApplicationTask)
    End Sub

    Private Sub ctxmTask_EmailTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_EmailTask.Click
        AddTaskToList(New Automation.EmailTask)
    End Sub

    Private Sub ctxmTask_CopyMoveDirectoryTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_CopyMoveDirectoryTask.Click
        AddTaskToList(New Automation.DirectoryMoveTask)
    End Sub

    Private Sub ctxmTask_VariableSetTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_VariableSetTask.Click
        AddTaskToList(New Automation.VariableSetTask)
    End Sub

    Private Sub ctxmTask_VariableSubStringTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_VariableSubStringTask.Click
        AddTaskToList(New Automation.VariableSubStringTask)
    End Sub

    Private Sub ctxmTask_PlugInTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_PlugInTask.Click
        AddTaskToList(New Automation.PlugInTask)
    End Sub

    Private Sub ctxmTask_PauseTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_PauseTask.Click
        AddTaskToList(New Automation.PauseTask)
    End Sub

    Private Sub ctxmTask_PasswordResetTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmTask_PasswordResetTask.Click
        AddTaskToList(New Automation.PasswordResetTask)
    End Sub

    ''' <summary>
    ''' The new task is appended, so after the rebuild it is the last row. Selecting that row is
    ''' what makes EditAutomationTask open this task.
    ''' </summary>
    Private Sub AddTaskToList(ByVal oAutomationTask As Automation.AutomationTask)
        ' Add to collection
        currentProfile.AutomationTasks.Add(oAutomationTask)
        GenerateAutomationTasks()

        ' Select new item
        lvAutomationTasks.Items(lvAutomationTasks.Items.Count - 1).Selected = True
        ' EditAutomationTask reads SelectedIndices(0). The rebuild has cleared all rows, so
        ' without this selection the editor could not find the new task.
        lvAutomationTasks.Items(lvAutomationTasks.Items.Count - 1).Focused = True

        EditAutomationTask()
    End Sub
#End Region

#Region " Automation Tasks: Control handling "

    ''' <summary>
    ''' Recomputes the menu item states each time the menu opens, so they match the current
    ''' selection.
    ''' </summary>
    Private Sub ctxmAutomationTasks_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmAutomationTasks.Opening
        ToggleAutomationControls()
    End Sub


    Private Sub lvAutomationTasks_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvAutomationTasks.DoubleClick
        EditAutomationTask()
    End Sub


    Private Sub lvAutomationTasks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAutomationTasks.SelectedIndexChanged
        ToggleAutomationControls()
    End Sub

    ''' <summary>
    ''' Example with 3 tasks: if row 0 is selected, Move Up is off and Move Down is on; if row 2 is
    ''' selected, Move Up is on and Move Down is off; if row 1 is selected, both are on. With no
    ''' selection, every item here is off.
    ''' </summary>
    Private Sub ToggleAutomationControls()
        ' Get State
        Dim bState As Boolean = lvAutomationTasks.SelectedItems.Count <> 0

        ' Set State
        ctxmAutomationTasks_Delete.Enabled = bState
        ctxmAutomationTasks_Properties.Enabled = bState
        ctxmAutomationTasks_Duplicate.Enabled = bState
        ctxmAutomationTasks_MoveUp.Enabled = bState
        ctxmAutomationTasks_MoveDown.Enabled = bState

        If bState Then
            ' Disable Move Up and Down if needed
            If lvAutomationTasks.Items.Count = 1 Then
                ctxmAutomationTasks_MoveUp.Enabled = False
                ctxmAutomationTasks_MoveDown.Enabled = False
            Else
                ' Disable Move Up and Down if needed
                ctxmAutomationTasks_MoveUp.Enabled = (lvAutomationTasks.SelectedItems(0).Index <> 0)
                ctxmAutomationTasks_MoveDown.Enabled = (lvAutomationTasks.SelectedItems(0).Index <> lvAutomationTasks.Items.Count - 1)
            End If
        End If
    End Sub

    Private Sub ctxmAutomationTasks_MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAutomationTasks_MoveUp.Click
        OrderAutomationTask(OrderDirection.Up)
    End Sub

    Private Sub ctxmAutomationTasks_MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAutomationTasks_MoveDown.Click
        OrderAutomationTask(OrderDirection.Down)
    End Sub

    ''' <summary>
    ''' The collection reorders itself and returns the new position. The two rows are then swapped
    ''' in place rather than rebuilt, so the moved task's ListViewItem object stays the same.
    ''' </summary>
    Private Sub OrderAutomationTask(ByVal OrderDirection As OrderDirection)
        ' get current item
        Dim oOldListItem As ListViewItem

        Dim iOldIndex As Integer
        Dim iNewIndex As Integer

        If lvAutomationTasks.SelectedItems.Count <> 0 Then
            iOldIndex = lvAutomationTasks.SelectedIndices(0)
            If OrderDirection = OrderDirection.Up Then iNewIndex = currentProfile.AutomationTasks.OrderTaskUp(iOldIndex)
            If OrderDirection = OrderDirection.Down Then iNewIndex = currentProfile.AutomationTasks.OrderTaskDown(iOldIndex)

            ' Move ListItems
            oOldListItem = lvAutomationTasks.Items(iOldIndex)
            Dim oNewListItem As ListViewItem = lvAutomationTasks.Items(iNewIndex)
            Dim oTmpListItem As ListViewItem = New ListViewItem

            ' A placeholder takes the old slot first, so the moved item is out of the list before
            ' it is assigned to its new slot. Trace for old 2, new 1: placeholder goes to 2, the
            ' moved item goes to 1, and the displaced row goes to 2.
            lvAutomationTasks.Items(iOldIndex) = oTmpListItem
            lvAutomationTasks.Items(iNewIndex) = oOldListItem
            lvAutomationTasks.Items(iOldIndex) = oNewListItem

            oTmpListItem = Nothing

            ' Select item
            oOldListItem.EnsureVisible()
            ' Scrolls the moved row into view and gives it focus.
            oOldListItem.Focused = True
        End If

        ' Move Up/Down enablement depends on position, so it is recomputed after the move. For
        ' example, a task moved to row 0 disables Move Up.
        ToggleAutomationControls()
    End Sub

#End Region

#Region " Automation Tasks: Keyboard input "
    Private Sub ctxmAutomationTasks_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAutomationTasks_Delete.Click
        DeleteAutomationTask()
    End Sub


    ''' <summary>
    ''' Delete and Enter trigger the same actions as the Delete and Properties menu items.
    ''' </summary>
    Private Sub lvAutomationTasks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvAutomationTasks.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteAutomationTask()
        End If

        If e.KeyCode = Keys.Enter Then
            EditAutomationTask()
        End If
    End Sub

#End Region

#Region " Automation Tasks: Menu Events "
    ''' <summary>
    ''' Removes the task from the collection and its row from the list at the same index, keeping
    ''' both aligned without a rebuild.
    ''' </summary>
    Public Sub DeleteAutomationTask()
        ' Check if anything is selected
        If lvAutomationTasks.SelectedItems.Count = 0 Then Exit Sub

        ' Confirm removal
        If MessageBox.Show("Are you sure you want to remove the Automation Task: " & System.Environment.NewLine & lvAutomationTasks.SelectedItems(0).Text, _
            "Delete Automation Task?", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The collection is changed first. If Remove throws, the row stays, and the list still
            ' matches the collection.
            Try
                ' remove Automation Task
                currentProfile.AutomationTasks.Remove(lvAutomationTasks.SelectedIndices(0))
                ' Remove from listview
                lvAutomationTasks.Items.Remove(lvAutomationTasks.SelectedItems(0))

            Catch ex As Exception
                MessageBox.Show("XIA Cannot Delete the Automation Task: " & ex.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub ctxmAutomationTasks_Properties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAutomationTasks_Properties.Click
        EditAutomationTask()
    End Sub

    ''' <summary>
    ''' The task's runtime class name selects its settings dialog. RenderSettings loads the task
    ''' into that form before ShowDialog shows it modally. The Finally block always refreshes the
    ''' selected row, even after an error. With no selection, SelectedIndices(0) throws, the error
    ''' box appears, and then ConfigureCurrentItem reports that there is nothing to configure.
    ''' </summary>
    Private Sub EditAutomationTask()
        Try
            Dim iIndex As Integer = lvAutomationTasks.SelectedIndices(0)
            Dim oTask As Automation.AutomationTask = currentProfile.AutomationTasks(iIndex)
            Dim sType As String = oTask.GetType.Name

            Select Case sType
                Case "MailboxEnableTask" : frmMailboxEnable.RenderSettings(oTask) : frmMailboxEnable.ShowDialog()
                Case "DirectoryTask" : frmDirectoryTask.RenderSettings(oTask) : frmDirectoryTask.ShowDialog()
                Case "OUCreateTask" : frmOUCreateTask.RenderSettings(oTask) : frmOUCreateTask.ShowDialog()
                Case "GroupCreateTask" : frmGroupCreateTask.RenderSettings(oTask) : frmGroupCreateTask.ShowDialog()
                Case "AccountCreateTask" : frmAccountCreateTask.RenderSettings(oTask) : frmAccountCreateTask.ShowDialog()
                Case "ApplicationTask" : frmApplicationTask.RenderSettings(oTask) : frmApplicationTask.ShowDialog()
                Case "EmailTask" : frmEmailTask.RenderSettings(oTask) : frmEmailTask.ShowDialog()
                Case "DirectoryMoveTask" : frmDirectoryMoveTask.RenderSettings(oTask) : frmDirectoryMoveTask.ShowDialog()
                Case "VariableSetTask" : frmVariableSetTask.RenderSettings(oTask) : frmVariableSetTask.ShowDialog()
                Case "VariableSubStringTask" : frmVariableSubstringTask.RenderSettings(oTask) : frmVariableSubstringTask.ShowDialog()
                Case "PlugInTask" : frmPlugInTask.RenderSettings(oTask) : frmPlugInTask.ShowDialog()
                Case "PauseTask" : frmPauseTask.RenderSettings(oTask) : frmPauseTask.ShowDialog()
                Case "PasswordResetTask" : frmPasswordResetTask.RenderSettings(oTask) : frmPasswordResetTask.ShowDialog()
                ' An unlisted type is turned into an exception here, so the Catch below reports it
                ' through the same error message.
                Case Else : Throw New ApplicationException("Unknown Automation Task Type: " & sType)
            End Select
        Catch ex As Exception
            MessageBox.Show("Error editing Automation Task: " & ex.Message, "Error editing Automation Task", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Configure selected item
            ConfigureCurrentItem()
        End Try

    End Sub

    ''' <summary>
    ''' The duplicate ends up as the selected last row, so the following edit opens the copy.
    ''' </summary>
    Private Sub ctxmAutomationTasks_Duplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmAutomationTasks_Duplicate.Click
        DuplicateAutomationTask()
        EditAutomationTask()
    End Sub

    ''' <summary>
    ''' Copies the selected task with CloneObject, prefixes its name, appends it and rebuilds the
    ''' list. The copy therefore lands at the end, not next to the original.
    ''' </summary>
    Private Sub DuplicateAutomationTask()
        ' Check if anything is selected
        If lvAutomationTasks.SelectedIndices.Count = 0 Then Exit Sub

        ' Get selected item
        Dim oOldTask As Automation.AutomationTask
        Dim oNewTask As Automation.AutomationTask
        Dim oItem As ListViewItem

        oOldTask = currentProfile.AutomationTasks.Item(lvAutomationTasks.SelectedIndices(0))
        oNewTask = (Automation.AutomationConfiguration.CloneObject(oOldTask))

        ' Change name
        oNewTask.TaskName = "(Copy of) " & oNewTask.TaskName
        ' add to collection
        currentProfile.AutomationTasks.Add(oNewTask)

        ' recreate list
        GenerateAutomationTasks()

        ' Add selection
        oItem = lvAutomationTasks.Items(lvAutomationTasks.Items.Count - 1)
        ' Selecting the copy's row makes a following EditAutomationTask act on the copy rather
        ' than on the original.
        oItem.Selected = True
        oItem.EnsureVisible()
    End Sub
#End Region
End Class
