''' <summary>
''' Main window of the client tools, showing whether a server session is active and, if so, the
''' server name, version, connected user, description and one row per installed DLL. Every connect
''' command (link, picture box, menu item and the one-shot timer) goes through DoConnect, which
''' shows the login dialog modally and then redraws the display. Disconnect only clears the shared
''' XIAConnected flag and redraws. The display reads shared state set elsewhere (XIAConnected,
''' oXIAInformation, oXIAConfiguration). Help, About, automation profile and log folder commands are
''' handed to other forms and helpers.
''' </summary>
Public Class frmMaster

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        XIAHelp.HelpNamespace = XIAHelpFile

        panelXIAServer.Dock = DockStyle.Fill

        'Enable automatic log file flushing
        My.Application.Log.DefaultFileLogWriter.AutoFlush = True

    End Sub

    Public Sub DisplayServerInformation()

        ' Cleared before the branch so rows from an earlier session never remain after a
        ' disconnect.
        lstvXIAInformation.Items.Clear()

        ' These controls follow the flag, so automation profiles can only be opened while
        ' connected.
        lnklAutomationProfiles.Enabled = XIAConnected
        pbConfigureAutomationProfiles.Enabled = XIAConnected
        panelConnectionInfo.Visible = XIAConnected

        'Determine if Connected to XIA Server
        If XIAConnected Then

            lblConnectionStatus.Text = "XIA Server: " & oXIAInformation.ServerName
            oConnectionStatus.Text = "XIA Client Tools - Connected to " & oXIAInformation.ServerName

            'Display information about the XIA Server
            txtServerDescription.Text = oXIAConfiguration.XIAGeneralSettings.XIADescription

            'Display XIA Server configuration information
            lstvXIAInformation.Items.Clear()
            AddInformation("Server Name", oXIAInformation.ServerName)
            AddInformation("Server Version", oXIAInformation.XIAServerVersion)
            AddInformation("Connected User", oXIAInformation.ConnectedUser)

            Dim oDll As xiacorews.DLLInformation
            ' One row per installed DLL follows the three fixed rows. An empty list adds none,
            ' and a server that lists none sends no array at all.
            If oXIAInformation.InstalledDLLs IsNot Nothing Then
                For Each oDll In oXIAInformation.InstalledDLLs
                    AddInformation(oDll.DLLName, oDll.DLLVersion)
                Next
            End If


        Else

            lblConnectionStatus.Text = "Not Connected"

            txtServerDescription.Text = "Not Connected"

            'Update status bar if not connected
            oConnectionStatus.Text = "XIA Client Tools - Not Connected"

        End If

    End Sub

    ''' <summary>
    ''' Adds one two-column row, with ItemType as the item text and ItemValue as its single subitem.
    ''' For example, ("Server Name", the server's name) gives one row that shows the label beside
    ''' the name.
    ''' </summary>
    Public Sub AddInformation(ByVal ItemType As String, ByVal ItemValue As String)

        Dim oListItem As ListViewItem

        oListItem = lstvXIAInformation.Items.Add(ItemType)
        oListItem.SubItems.Add(ItemValue)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the login form closes. The refresh then shows whatever state the
    ''' login left, whether it connected or was cancelled.
    ''' </summary>
    Public Sub DoConnect()

        frmLogin.ShowDialog()

        'Display Server configuration information
        DisplayServerInformation()

    End Sub


    Public Sub DoQuit()

        'Quit XIA Server Client Tools

        If MessageBox.Show("Would you like to exit the XIA Client Tools?", "Exit XIA Client Tools", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            End

        End If

    End Sub

    Private Sub lnkConnectXIA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConnectXIA.LinkClicked

        DoConnect()

    End Sub

    Private Sub pbConnectXIA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbConnectXIA.Click

        DoConnect()

    End Sub

    Private Sub mnuFile_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Connect.Click

        DoConnect()

    End Sub

    Private Sub tmrShowConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowConnect.Tick

        ' The timer is turned off before connecting so it starts the login only once. A timer left
        ' running would tick again inside the modal dialog's message loop.
        tmrShowConnect.Enabled = False

        DoConnect()

    End Sub

    Private Sub mnuFile_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Exit.Click

        'Quit XIA Server Client Tools
        DoQuit()

    End Sub

    Private Sub mnuFile_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Disconnect.Click

        'Disconnect
        XIAConnected = False

        ' The server information objects are left as they are. They stop being shown because the
        ' display checks only the flag.
        DisplayServerInformation()

    End Sub

    Private Sub lnklAutomationProfiles_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklAutomationProfiles.LinkClicked

        frmAutomationProfiles.ShowDialog()

    End Sub

    ''' <summary>
    ''' This handler takes no parameters because VB allows a handler to omit unused event arguments.
    ''' </summary>
    Private Sub pbConfigureAutomationProfiles_click() Handles pbConfigureAutomationProfiles.Click

        frmAutomationProfiles.ShowDialog()

    End Sub

    Private Sub lnkHelpXIAServer_LinkClicked() Handles lnkHelpXIAServer.LinkClicked

        FormSupport.ShowHelp()

    End Sub

    Private Sub pbHelpXIAServer_Click() Handles pbHelpXIAServer.Click

        FormSupport.ShowHelp()

    End Sub

    Private Sub mnuHelp_Contents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_Contents.Click

        FormSupport.ShowHelp()

    End Sub

    Private Sub mnuHelp_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_About.Click

        frmAbout.ShowDialog()

    End Sub

    Private Sub mnuHelp_ShowLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_ShowLogs.Click

        ShowLogFolder()

    End Sub
End Class
