' Edits the settings of an OU creation automation task in a dialog. RenderSettings must be called
' first: it keeps a reference to the task and fills the shared common controls, text boxes and
' check boxes. Custom attributes are edited on a CloneObject result held in a field. OK and Apply
' both run CommitSettings, which validates, writes every field back to the task and enables
' nothing until the next edit event turns Apply on again.
Imports CALSANEX.XIA.Automation

Public Class frmOUCreateTask


    Private oOUCreateTask As OUCreateTask
    ''' <summary>
    ''' Working collection edited by CustomADAttributes; it is assigned to the task only in
    ''' CommitSettings.
    ''' </summary>
    Private oCustomDirectoryAttributesCollectionClone As CustomDirectoryAttributesCollection

#Region "Methods"
    Public Sub RenderSettings(ByRef oOUCreateTask As OUCreateTask)

        Me.oOUCreateTask = oOUCreateTask


        AutomationTaskCommon.RenderSettings(CType(oOUCreateTask, AutomationTask))

        txtLDAPPath.Text = oOUCreateTask.LDAPPath
        txtOUName.Text = oOUCreateTask.OUName
        txtCity.Text = oOUCreateTask.City
        txtCountryRegion.Text = oOUCreateTask.CountryRegion
        txtCountryRegionCode.Text = oOUCreateTask.CountryRegionCode
        txtDescription.Text = oOUCreateTask.Description
        txtStateProvince.Text = oOUCreateTask.StateProvince
        txtStreet.Text = oOUCreateTask.Street
        txtZipPostalCode.Text = oOUCreateTask.ZIPPostalCode
        chkCommitImmediately.Checked = oOUCreateTask.CommitImmediately
        chkUpdateExisting.Checked = oOUCreateTask.UpdateExisting

        oCustomDirectoryAttributesCollectionClone = CType(AutomationConfiguration.CloneObject(oOUCreateTask.CustomDirectoryAttributes), CALSANEX.XIA.Automation.CustomDirectoryAttributesCollection)
        CustomADAttributes.RenderCustomADAttributes(oCustomDirectoryAttributesCollectionClone)

        ' Setting the check boxes above can raise CheckedChanged, which enables Apply, so Apply is
        ' disabled only after every control is filled.
        btnApply.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' Dispose is reached only when CommitSettings did not throw, so a validation error
            ' keeps the dialog open.
            Me.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CommitSettings()

        ' Validation runs before any assignment, so a thrown error leaves the task unchanged.
        Me.ValidateForm()

        AutomationTaskCommon.CommitSettings()

        oOUCreateTask.LDAPPath = txtLDAPPath.Text
        oOUCreateTask.OUName = txtOUName.Text
        oOUCreateTask.City = txtCity.Text
        oOUCreateTask.CountryRegion = txtCountryRegion.Text
        oOUCreateTask.CountryRegionCode = txtCountryRegionCode.Text
        oOUCreateTask.Description = txtDescription.Text
        oOUCreateTask.StateProvince = txtStateProvince.Text
        oOUCreateTask.Street = txtStreet.Text
        oOUCreateTask.ZIPPostalCode = txtZipPostalCode.Text
        oOUCreateTask.UpdateExisting = chkUpdateExisting.Checked
        oOUCreateTask.CommitImmediately = chkCommitImmediately.Checked
        ' The task gets its own CloneObject result rather than the working collection, which the
        ' form keeps editing after Apply.
        oOUCreateTask.CustomDirectoryAttributes = CType(AutomationConfiguration.CloneObject(oCustomDirectoryAttributesCollectionClone), CALSANEX.XIA.Automation.CustomDirectoryAttributesCollection)

        btnApply.Enabled = False
    End Sub


    Private Sub ValidateForm()

        FormSupport.CheckControl(txtLDAPPath)

        ' The length test comes first so Substring cannot throw on text shorter than seven
        ' characters; the prefix check ignores case.
        If txtLDAPPath.Text.Length < 7 OrElse txtLDAPPath.Text.ToLower.Substring(0, 7) <> "ldap://" Then
            Throw New ApplicationException("The LDAP Path must start with ""LDAP://""")
        End If

        ' Rejects a path that is only the prefix, in any casing.
        If txtLDAPPath.Text.ToLower = "ldap://" Then
            Throw New ApplicationException("The LDAP Path must be a valid LDAP Path")
        End If

        txtLDAPPath.Text = "LDAP://" & txtLDAPPath.Text.Substring(7, txtLDAPPath.Text.Length - 7)

        FormSupport.CheckControl(txtOUName)

    End Sub

#End Region

    ''' <summary>
    ''' An edit on any listed control enables Apply.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtZipPostalCode.ControlEdited, txtStateProvince.ControlEdited, txtOUName.ControlEdited, txtLDAPPath.ControlEdited, txtCountryRegionCode.ControlEdited, txtCountryRegion.ControlEdited, txtStreet.ControlEdited, txtDescription.ControlEdited, txtCity.ControlEdited, chkUpdateExisting.CheckedChanged, chkCommitImmediately.CheckedChanged, CustomADAttributes.ControlEdited
        btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
