Public Class InstanceConfig_Security

    Private Sub btnCancelWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelWizard.Click

        Me.Dispose()

    End Sub

    Private Sub InstanceConfig_Security_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Only enable the option to register the SPN on Windows version 5 (XP/2003)
        Me.chkRegisterSPN.Checked = (Environment.OSVersion.Version.Major = 5)
        ' Both follow one test, so on other versions the box is cleared and locked and RegisterSPN
        ' is always False.
        Me.chkRegisterSPN.Enabled = (Environment.OSVersion.Version.Major = 5)

    End Sub

    Private Sub InstanceConfig_Security_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' Shown fires only on first display, so after Back and return the typed domain is
            ' kept.
            Me.txtDomainName.Text = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain.Name
        Catch ex As System.Exception
            'If we are on a non domain joined machine, just default to the machine name
            MessageBox.Show("Could not determine the current Active Directory Domain: " & ex.Message, "Could not determine Domain Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtDomainName.Text = Environment.MachineName
        End Try

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        Me.Hide()
        InstanceConfig_Location.Show()

    End Sub

    Private Sub ValidateSettings()

        ' Only empty text fails these checks; spaces alone pass. Each message reaches the user
        ' through btnOK_Click.
        If Me.txtUserName.Text = "" Then
            Throw New ApplicationException("Please enter a valid user account name")
        End If

        If Me.txtPassword.Text = "" Then
            Throw New ApplicationException("Please enter a valid password")
        End If

        If Me.txtDomainName.Text = "" Then
            Throw New ApplicationException("Please enter a Domain Name, or enter the Computer Name to use a Local User Account.")
        End If

        'Set a string to hold the domain name we will be working with
        Dim DomainName As String = Me.txtDomainName.Text

        'Check to see if the computer name is specified
        If DomainName.ToLower.Trim = Environment.MachineName.ToLower.Trim Then
            DomainName = "."
        End If

        'Check to see if the specified user account exists
        If Not DirectoryServices.DirectoryEntry.Exists("WinNT://" & DomainName & "/" & Me.txtUserName.Text & ",user") Then
            Throw New ApplicationException("The specified user does not exist, this account must be created before running the XIA Installer.")
        End If

        ' A failed bind only warns: answering Yes lets the wizard continue with an unconfirmed
        ' password.
        Try

            'Check to see if we can authenticate with the provided username and password.
            Using TESTEntry As New System.DirectoryServices.DirectoryEntry("LDAP://" & DomainName, DomainName & "\" & Me.txtUserName.Text, Me.txtPassword.Text)

                'This just seems to force the object to connect.
                TESTEntry.Properties.Count.ToString()

            End Using

        Catch ex As Exception

            'No user/password combination with read rights found, confirm password info is correct.
            If MessageBox.Show("XIA could not confirm that the password provided is valid, would you like to proceed?", "Password Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then

                'Default the keyboard focus to the Password textbox
                Me.txtPassword.Focus()
                ' Throwing here keeps the form open, and btnOK_Click stores nothing.
                Throw New ApplicationException("Password not validated, please confirm that the correct information has been entered.")
            End If

        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try

            'Confirm that there is no problem with the instance settings.
            ValidateSettings()

            'Store the service account to the wizard configuration object
            RunningConfiguration.oWizardConfiguration.UseExistingAppPool = False
            ' The domain is saved as typed, not as the "." used for the lookups.
            RunningConfiguration.oWizardConfiguration.UserName = Me.txtUserName.Text
            RunningConfiguration.oWizardConfiguration.DomainName = Me.txtDomainName.Text
            RunningConfiguration.oWizardConfiguration.Password = Me.txtPassword.Text
            ' Choosing an account clears any app pool choice.
            RunningConfiguration.oWizardConfiguration.ExistingAppPool = ""
            RunningConfiguration.oWizardConfiguration.RegisterSPN = Me.chkRegisterSPN.Checked

            Me.Hide()
            ' The call blocks until the finish step closes.
            InstanceConfig_Finish.ShowDialog(frmMaster)

        Catch ex As Exception

            LogError(ex.Message())

        End Try

    End Sub

    Private Sub Log(ByVal Message As String)

        My.Application.Log.WriteEntry("Security Form: " & Message)

    End Sub

    Private Sub LogError(ByVal Message As String)

        'Write the entry to the log
        My.Application.Log.WriteEntry("Security Form Exception: " & Message, TraceEventType.Error)

        'Display the Error to the User
        MessageBox.Show(Message, "Exception Detected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Only an exact match, ignoring case, shows the panel; a domain prefix or spaces hide it.
    ''' </summary>
    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged

        'Warn the user that using Administrator as a Service Account is NOT recommended practice.
        Me.panelNoAdmin.Visible = (Me.txtUserName.Text.ToLower = "administrator")

    End Sub
End Class
