Imports CALSANEX.XIA.Automation

Public Class frmAccessControl

    Public UpdateExistingAccountName As String = ""
    Public UpdateExisting As Boolean

    Private oAccessControl As AccessControlEntry

    Private Sub AccessControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If UpdateExisting Then

            'lookup the object in the collection for Update
            Dim ACESub As AccessControlEntry
            ACESub = CurrentProfile.AccessControl.AccessControlEntries.FindByName(UpdateExistingAccountName)

            txtAccountName.Text = ACESub.AccountName

            Select Case ACESub.AccessType

                Case AccessType.Allow

                    radAllow.Checked = True

                Case AccessType.Deny

                    radDeny.Checked = True

            End Select

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Dispose()

    End Sub

    Private Sub CheckControl(ByVal oTextBox As TextBox, ByVal DisplayName As String)

        If oTextBox.Text = "" Then
            oTextBox.Focus()
            Throw New ApplicationException("Please enter a value for: " & DisplayName)
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            'ok what we need to know is if this name is empty or already there here
            CheckControl(txtAccountName, "Account Name")

            If UpdateExisting Then

                'lookup the object in the collection for Update and ensure it exists
                oAccessControl = CurrentProfile.AccessControl.AccessControlEntries.FindByName(UpdateExistingAccountName)

                'Should throw this exception here if its not there. Should never happen.
                If oAccessControl Is Nothing Then
                    Throw New ApplicationException("Unexpected error, cannot locate the AccessControl Entry to update")
                End If

                If UpdateExistingAccountName.ToLower = txtAccountName.Text.ToLower Then
                    'calm go about general update sequence when we come out of here
                Else
                    'see if the new account_name exists because then we have a clash 
                    Dim ACESub As AccessControlEntry
                    ACESub = CurrentProfile.AccessControl.AccessControlEntries.FindByName(txtAccountName.Text)

                    'what else can you do just throw ? Cannot have another one in here using the new account name
                    If Not (ACESub Is Nothing) Then
                        Throw New ApplicationException("You cannot re-assign this Access Control entry to this account as another entry has already been made for " & txtAccountName.Text)
                    End If

                End If

                'so populate object and get out of here for update
                SetAccessControl()

            End If

            If ((UpdateExisting = False)) Then

                'the account_name should NOT exist otherwise we clash and what can you do, throw an exception and stop it 
                Dim ACESub As AccessControlEntry
                ACESub = CurrentProfile.AccessControl.AccessControlEntries.FindByName(txtAccountName.Text)

                'Should throw this exception here if its there Should NOT be.
                If Not (ACESub Is Nothing) Then
                    Throw New ApplicationException("You cannot create this Access Control entry to this account as another entry has already been made for " & txtAccountName.Text)
                End If

                'from here out this  is the code for new additional allocation like the action statement 
                oAccessControl = New AccessControlEntry
                SetAccessControl()
                'magic add it in 
                CurrentProfile.AccessControl.AccessControlEntries.Add(oAccessControl)

            End If

            Me.Dispose()

        Catch exp As Exception
            MessageBox.Show(exp.Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Public Sub SetAccessControl()

        With oAccessControl

            'populate the class module
            .AccountName = txtAccountName.Text

            If radAllow.Checked Then
                .AccessType = AccessType.Allow
            End If

            If radDeny.Checked Then
                .AccessType = AccessType.Deny
            End If

        End With

    End Sub

    Private Sub btnShowADBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowADBrowser.Click

        frmAccountSelector.SingleAccount = True
        frmAccountSelector.ShowVariableButton = False

        Dim strReturn As System.Collections.Specialized.StringCollection = frmAccountSelector.ShowDialog()

        If strReturn.Count <> 0 Then
            txtAccountName.Text = strReturn.Item(0)
        End If

    End Sub
End Class
