' Edits a MailboxEnableTask through a form. RenderSettings copies the task's Exchange fields into
' the controls and keeps the task, so it must run before OK or Apply, whose CommitSettings writes
' the controls back into that same object. Any edit enables Apply. OK commits and closes, Apply
' commits and stays open, and Cancel closes without writing. Choosing an Exchange version disables
' the pickers that version does not use and keeps their text aside until an older version is
' chosen again.
Imports CALSANEX.XIA.Automation
Public Class frmMailboxEnable
    Private oMailboxEnableTask As MailboxEnableTask
    ''' <summary>
    ''' Holds the text each picker had when it was last disabled while enabled, with one entry per
    ''' picker that is overwritten on each such disable.
    ''' </summary>
    Private oPickerText As New System.Collections.Generic.Dictionary(Of FieldWithPicker, String)

    Public Sub RenderSettings(ByRef oMailboxEnableTask As MailboxEnableTask)
        Me.oMailboxEnableTask = oMailboxEnableTask
        Me.AutomationTaskCommon.RenderSettings(oMailboxEnableTask)
        ' Index 0 is the fallback when ExchangeMode matches none of the four cases below.
        Me.cboExchangeMode.SelectedIndex = 0


        Select Case oMailboxEnableTask.ExchangeMode
            Case ExchangeVersion.Exchange2000
                Me.cboExchangeMode.SelectedIndex = 0
            Case ExchangeVersion.Exchange2003
                Me.cboExchangeMode.SelectedIndex = 1
            Case ExchangeVersion.Exchange2007
                Me.cboExchangeMode.SelectedIndex = 2
            Case ExchangeVersion.Exchange2010
                Me.cboExchangeMode.SelectedIndex = 3
        End Select


        Me.txtExchangeAccountName.Text = oMailboxEnableTask.ExchangeAccountName
        Me.txtADDomain.Text = oMailboxEnableTask.ActiveDirectoryDomain
        Me.txtExchangeAdminGroup.Text = oMailboxEnableTask.ExchangeAdminGroup
        Me.txtExchangeMailboxStore.Text = oMailboxEnableTask.ExchangeMailboxStore
        Me.txtExchangeOrganisation.Text = oMailboxEnableTask.ExchangeOrganisation
        Me.txtExchangeServer.Text = oMailboxEnableTask.ExchangeServer
        Me.txtExchangeStorageGroup.Text = oMailboxEnableTask.ExchangeStorageGroup

        ' Cleared after every field is filled, so the form opens with nothing pending until a
        ' later ControlEdited or combo click turns it back on.
        btnApply.Enabled = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Me.CommitSettings()
            ' Reached only if the commit did not throw, so a failed commit leaves the form open
            ' with the user's input intact.
            Me.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            Me.CommitSettings()
            Me.btnApply.Enabled = False
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CommitSettings()
        Me.AutomationTaskCommon.CommitSettings()

        oMailboxEnableTask.ExchangeAccountName = Me.txtExchangeAccountName.Text

        oMailboxEnableTask.ActiveDirectoryDomain = Me.txtADDomain.Text
        oMailboxEnableTask.ExchangeAdminGroup = Me.txtExchangeAdminGroup.Text
        oMailboxEnableTask.ExchangeMailboxStore = Me.txtExchangeMailboxStore.Text
        ' The combo index is cast straight to ExchangeVersion, the reverse of the Select Case in
        ' RenderSettings.
        oMailboxEnableTask.ExchangeMode = CType(Me.cboExchangeMode.SelectedIndex, ExchangeVersion)
        ' A disabled picker holds " -" at this point, so that text is what gets stored for it.
        oMailboxEnableTask.ExchangeOrganisation = Me.txtExchangeOrganisation.Text
        oMailboxEnableTask.ExchangeServer = Me.txtExchangeServer.Text
        oMailboxEnableTask.ExchangeStorageGroup = Me.txtExchangeStorageGroup.Text
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, _
        txtADDomain.ControlEdited, txtExchangeAccountName.ControlEdited, txtExchangeAdminGroup.ControlEdited, _
        txtExchangeMailboxStore.ControlEdited, txtExchangeOrganisation.ControlEdited, txtExchangeServer.ControlEdited, _
        txtExchangeStorageGroup.ControlEdited, cboExchangeMode.Click
        Me.btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub cboExchangeMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExchangeMode.SelectedIndexChanged
        Dim SelectedVersion As ExchangeVersion = CType(Me.cboExchangeMode.SelectedIndex, ExchangeVersion)
        ' All three pickers are enabled first, so each choice starts from the full set: 2007 then
        ' disables organisation and admin group, and 2010 also disables the storage group.
        EnablePicker(Me.txtExchangeOrganisation)
        EnablePicker(Me.txtExchangeStorageGroup)
        EnablePicker(Me.txtExchangeAdminGroup)

        If SelectedVersion = ExchangeVersion.Exchange2007 Or SelectedVersion = ExchangeVersion.Exchange2010 Then
            DisablePicker(Me.txtExchangeOrganisation)
            DisablePicker(Me.txtExchangeAdminGroup)
        End If

        If SelectedVersion = ExchangeVersion.Exchange2010 Then
            DisablePicker(Me.txtExchangeStorageGroup)
        End If
    End Sub

    ''' <summary>
    ''' The Enabled check stops a second disable in a row from saving " -" over the text that was
    ''' kept.
    ''' </summary>
    Private Sub DisablePicker(ByVal Picker As FieldWithPicker)
        ' The old value is kept aside, so choosing an older version later restores its text.
        If Picker.Enabled Then oPickerText(Picker) = Picker.Text
        ' EnablePicker looks for this exact text to decide whether to restore the kept value.
        Picker.Text = " -"
        Picker.Enabled = False

    End Sub

    Private Sub EnablePicker(ByVal Picker As FieldWithPicker)
        ' The text is restored only while it is still the placeholder and a value was kept, so
        ' text set while the picker was disabled stays.
        If Not Picker.Enabled AndAlso Picker.Text = " -" AndAlso oPickerText.ContainsKey(Picker) Then
            Picker.Text = oPickerText(Picker)
        End If
        Picker.Enabled = True
    End Sub

End Class
