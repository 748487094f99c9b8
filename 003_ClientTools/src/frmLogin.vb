' Collects a server URL and optional explicit credentials, builds the two web service proxies from
' them, and checks that the server accepts this client version before marking the session
' connected. Connect validates the input, points both proxies at fixed paths under the entered
' URL, gives each proxy a credential cache keyed to its endpoint, then fetches server information
' and configuration. Successful connections are remembered under a per-server registry key in the
' local machine hive. The saved server list, the default server and the do-not-save choice are
' read back on load. Picking a server refills the credential fields from its key, and missing or
' unreadable keys fall back to fixed defaults.
Option Strict On
Option Explicit On
Imports System.Net
Imports Microsoft.Win32

Public Class frmLogin

    ''' <summary>
    ''' The credentials group is shown only while explicit credentials are chosen; when unchecked,
    ''' the connection uses the process's default network credentials.
    ''' </summary>
    Private Sub chkUseSpecificCredentials_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseSpecificCredentials.CheckedChanged
        grpCredentials.Visible = chkUseSpecificCredentials.Checked

        If chkUseSpecificCredentials.Checked Then
            txtUserName.Focus()
        End If
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XIAHelp.HelpNamespace = XIAHelpFile

        ' Restoring the saved default server selects it in the list, which through
        ' SelectedIndexChanged also restores that server's credential fields.
        LoadServersList()

    End Sub

    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        IgnoreSSLSet = False

        LogEvent("Login Form checking user input...", TraceEventType.Information)

        Try

            If Not cboServerName.Text.ToLower.StartsWith("http://") And Not cboServerName.Text.ToLower.StartsWith("https://") Then
                MessageBox.Show("The Server URL must start with http:// or https://", "Invalid URL", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' CheckControl throws on an empty field, so the first empty field stops the attempt;
            ' the catch below just exits because the message has already been shown.
            CheckControl(cboServerName, "Please enter a XIA Server Name", 0)
            If chkUseSpecificCredentials.Checked Then
                CheckControl(txtUserName, "Please enter a User Name", 0)
                CheckControl(txtPassword, "Please enter a Password", 0)
            End If

        Catch ex As Exception
            Exit Sub
        End Try

        LogEvent("Complete", TraceEventType.Information)

        Try
            Dim tmpCredential As NetworkCredential
            Dim tmpCredentialCache As CredentialCache
            Dim tmpCredentialCache2 As CredentialCache

            Try
                LogEvent("Login Form preparing for connection to XIA Server: " & cboServerName.Text & "...", TraceEventType.Information)
                Me.Cursor = Cursors.WaitCursor

                XIACore = New xiacorews.XIACORE
                oXIAAutomation = New XIAAutomationWS.XIAAutomation

                XIACore.Url = cboServerName.Text & "/webservice/xiacore.asmx"
                XIACore.Timeout = 30000
                oXIAAutomation.Url = cboServerName.Text & "/webservice/xiaautomation.asmx"
                oXIAAutomation.Timeout = 30000

                LogEvent("Login Form is configuring connection credentials...", TraceEventType.Information)

                If chkUseSpecificCredentials.Checked = True Then
                    tmpCredential = New System.Net.NetworkCredential(txtUserName.Text, txtPassword.Text, txtDomainName.Text)

                    tmpCredentialCache = New CredentialCache

                    ' Each endpoint URI is registered with the authentication scheme named in the
                    ' combo box, so the cache supplies the credential only when those URIs are
                    ' challenged with that scheme.
                    tmpCredentialCache.Add(New Uri(XIACore.Url), cboAuthenticationType.Text, tmpCredential)
                    tmpCredentialCache.Add(New Uri(oXIAAutomation.Url), cboAuthenticationType.Text, tmpCredential)

                    XIACore.Credentials = tmpCredentialCache
                    oXIAAutomation.Credentials = tmpCredentialCache

                Else
                    ' Same layout as above, but with the current logon's default network
                    ' credentials.
                    tmpCredentialCache2 = New CredentialCache

                    tmpCredentialCache2.Add(New Uri(XIACore.Url), cboAuthenticationType.Text, CredentialCache.DefaultNetworkCredentials)
                    tmpCredentialCache2.Add(New Uri(oXIAAutomation.Url), cboAuthenticationType.Text, CredentialCache.DefaultNetworkCredentials)

                    XIACore.Credentials = tmpCredentialCache2
                    oXIAAutomation.Credentials = tmpCredentialCache2
                End If

                LogEvent("Login Form is obtaining Global Information from the XIA Server...", TraceEventType.Information)
                ' These are the first real requests, so a bad URL, rejected credentials or an
                ' unreachable server surface here and land in the catch below.
                oXIAInformation = XIACore.GET_XIAServerInformation
                oXIAConfiguration = XIACore.GET_XIAServerConfiguration

                ' A server that requires a newer client is rejected: the session stays
                ' disconnected and nothing is saved.
                If oXIAInformation.MinimumClientVersion > VersionID Then
                    ShowError("Client Tools Error", "This XIA Server cannot be managed by this version of the XIA Client tools. " & Environment.NewLine & " Version Required by Server: " & oXIAInformation.MinimumClientVersion & Environment.NewLine & " This Client Version: " & VersionID & Environment.NewLine & Environment.NewLine & "Please upgrade your version of the client tools", Nothing, Nothing)
                    XIAConnected = False
                    Exit Sub
                End If

                ' Saving happens only after the version check passes, so only servers this client
                ' can manage are remembered.
                SaveServer()

                XIAConnected = True

                LogEvent("XIA Server connection complete", TraceEventType.Information)
                ' Disposing closes the form; XIAConnected, set just above, records the outcome.
                Me.Dispose()
            Catch ex As Exception
                XIAConnected = False
                ShowError("Cannot connect to XIA Server", "Cannot connect to XIA Server " & cboServerName.Text, ex, New String() {"Confirm your connection settings are correct", "Ensure that the XIA Server is running"})
                Exit Sub
            End Try
        Finally
            ' Runs on every exit from this block, including the version rejection and the failure
            ' path, so the wait cursor is always cleared.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the message, focuses the control and switches the tab control to the given page, then
    ''' throws so the caller can stop with a single catch; every call here passes page 0.
    ''' </summary>
    Public Sub CheckControl(ByVal oControl As Windows.Forms.Control, ByVal Message As String, ByVal TabIndex As Integer)

        If oControl.Text = "" Then
            MessageBox.Show(Message, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            oControl.Focus()
            tabcMaster.SelectedIndex = TabIndex
            Throw New Exception("Invalid input")
        End If

    End Sub

    Private Sub SaveServer()
        Try

            ' Per-server settings are written only when saving is allowed; the password is not
            ' stored, and the authentication type is kept as its list index.
            If chkDoNotSaveConnections.Checked = False Then
                Dim oKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools\Connections\" & cboServerName.Text)
                oKey.SetValue("UseSpecificCredentials", chkUseSpecificCredentials.Checked)
                oKey.SetValue("UserName", txtUserName.Text)
                oKey.SetValue("DomainName", txtDomainName.Text)
                oKey.SetValue("AuthenticationType", cboAuthenticationType.SelectedIndex)
                oKey.Close()
            End If

            ' The do-not-save flag and the default server are written whatever the checkbox says,
            ' so the last connected server becomes the default next time.
            Dim oKey2 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools")
            oKey2.SetValue("DoNotSaveConnections", chkDoNotSaveConnections.Checked)
            oKey2.SetValue("DefaultServer", cboServerName.Text)
            oKey2.Close()

        Catch ex As Exception
            'Do not throw error. Connection information just wasnt saved
        End Try
    End Sub

    Private Sub btnDeleteConnections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteConnections.Click
        Try
            ' Creating the Connections key first makes sure it exists, so the tree delete below
            ' does not fail when nothing has been saved yet.
            Dim oKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools\Connections")
            oKey.Close()

            Dim oKey2 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools")
            oKey2.DeleteSubKeyTree("Connections")
            oKey2.Close()

            Me.cboServerName.Text = ""

            LoadServersList()

            MessageBox.Show("Cleared connection information", "XIA Client Tools", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowError("Cannot remove connection information", "Cannot remove connection information", ex, Nothing)
        End Try

    End Sub

    Public Sub LoadServersList()

        Me.cboServerName.Items.Clear()
        ' Resets the authentication type to the first entry before any saved server is applied.
        Me.cboAuthenticationType.SelectedIndex = 0

        Try
            ' A missing settings key leaves the checkbox unchanged, and this inner catch keeps
            ' that from skipping the server list.
            Try
                Dim RegKey1 As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools")

                Me.chkDoNotSaveConnections.Checked = CBool(RegKey1.GetValue("DoNotSaveConnections"))

                RegKey1.Close()
            Catch ex As Exception

            End Try

            ' If no connections have been saved, OpenSubKey returns Nothing and the loop throws,
            ' which sends control to LoadDefaultSettings; each subkey name is a saved server URL.
            Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools\Connections")

            For Each valueName As String In regKey.GetSubKeyNames
                Me.cboServerName.Items.Add(CStr(valueName))
                Me.cboServerName.Sorted = True
            Next valueName

            regKey.Close()

            Try
                Dim regKey2 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools")
                Dim strDefaultServer As String = CStr(regKey2.GetValue("DefaultServer"))
                regKey2.Close()
                ' FindStringExact returns -1 when the default server is not listed, which clears
                ' the selection; a match raises SelectedIndexChanged and loads that server's
                ' fields.
                cboServerName.SelectedIndex = cboServerName.FindStringExact(strDefaultServer)
            Catch ex As Exception
                MessageBox.Show("Cannot load default server: " & ex.Message, "Error Loading Server", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Catch ex As Exception
            LoadDefaultSettings()

        End Try
    End Sub

    Private Sub cboServerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServerName.SelectedIndexChanged
        LoadServer()
    End Sub

    Private Sub LoadServer()

        Try
            If cboServerName.Text <> "" Then
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Northwind Software\XIA Server\Client Tools\Connections\" & cboServerName.Text)

                ' A missing UserName or DomainName value makes ToString throw, which resets all
                ' fields through LoadDefaultSettings; a missing flag simply reads as False.
                Me.chkUseSpecificCredentials.Checked = CBool(regKey.GetValue("UseSpecificCredentials"))
                Me.txtUserName.Text = regKey.GetValue("UserName").ToString
                ' The password is always cleared because it is never saved.
                Me.txtPassword.Text = ""
                Me.txtDomainName.Text = regKey.GetValue("DomainName").ToString

                Try
                    ' An invalid stored index resets only the authentication type to the first
                    ' entry rather than all fields.
                    Me.cboAuthenticationType.SelectedIndex = CInt(regKey.GetValue("AuthenticationType"))
                Catch ex As Exception
                    Me.cboAuthenticationType.SelectedIndex = 0
                End Try

                regKey.Close()
            End If

        Catch ex As Exception
            LoadDefaultSettings()

        End Try
    End Sub

    Public Sub LoadDefaultSettings()
        chkUseSpecificCredentials.Checked = False
        txtUserName.Text = ""
        txtDomainName.Text = ""
        txtPassword.Text = ""
        ' Index 2 is the authentication type chosen when no saved settings apply.
        cboAuthenticationType.SelectedIndex = 2
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes without connecting and without changing XIAConnected.
        Me.Dispose()
    End Sub
End Class
