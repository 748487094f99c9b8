' Lists the XIA server instances recorded in xiainstances.xml, checks each one against the IIS
' metabase, and updates instance folders by deleting their files and copying in the shipped
' SourceFiles tree. Load hides the form; a one-shot timer then tests IIS, builds the list through
' DisplayInstances and handles the /install and /uninstall switches before showing the form.
' DisplayInstances refills the shared RunningConfiguration.oXIAInstances collection and adds list
' items in the same order, storing each instance's physical path in the item's Tag.
' UpdateInstances, delete and the context menu all read that Tag, that order and the item check
' boxes.
Imports System.IO
Public Class frmMaster

    ''' <summary>
    ''' Path of the compiled help file in the startup folder's Help subfolder, shared by the Load
    ''' check and the help link handler.
    ''' </summary>
    Dim XIAHelpFile As String = Application.StartupPath & "\Help\XIAServer.chm"

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Hide form prior to display
        Me.Visible = False

        ' The status bar shows the running assembly's version number after the product name.
        tsStatus.Text = "XIA Server Instance Manager " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version().ToString()

        Try
            ' A missing help file is raised as an exception so the catch below logs and reports it
            ' like any other error; HelpNamespace is then left unset and loading carries on.
            If Not System.IO.File.Exists(XIAHelpFile) Then Throw New ApplicationException("The XIA Help File: " & XIAHelpFile & " was not found")
            XIAHelp.HelpNamespace = XIAHelpFile
        Catch ex As Exception
            LogError("Error Loading Help: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Startup work runs here rather than in Load, with the timer disabled first so it fires only
    ''' once. Any exception, including a failed IIS test, is logged and shown and then ends the
    ''' application.
    ''' </summary>
    Private Sub tmrFormSetup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFormSetup.Tick
        Try
            tmrFormSetup.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' Flushing every entry keeps the log file current for the diagnostics link, which
            ' opens the log location while the program is still running.
            My.Application.Log.DefaultFileLogWriter.AutoFlush = True

            'Check Connection to IIS
            TestIISConnection()
            'Display Instances
            DisplayInstances()

            'Check command line args
            Dim args() As String = Environment.GetCommandLineArgs()
            Dim arg As String
            ' GetCommandLineArgs also returns the program path as its first element; that element
            ' matches neither switch and is passed over.
            For Each arg In args
                'Run in install mode
                If arg.Trim.ToLower = "/install" Then
                    'Update Instances?
                    If lvXIAServerInstances.Items.Count = 0 Then
                        ' With /install and nothing configured, there is nothing to update, so the
                        ' user is only told to create instances.
                        MessageBox.Show("This is the first time you have setup XIA Automation, please create any required instances", "Initial Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Focus()
                    Else
                        Dim thisItem As ListViewItem
                        ' Checking every item makes UpdateInstances process all instances, and the
                        ' count in the prompt becomes the total number of instances.
                        For Each thisItem In lvXIAServerInstances.Items
                            thisItem.Checked = True
                        Next
                        If MessageBox.Show("Would you like to automatically update the " & lvXIAServerInstances.CheckedItems.Count & " Instance(s)", "Update Instances", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' The form is shown and repainted, and pending messages are processed,
                            ' before the long update so that the list and the wait cursor appear
                            ' while files are copied.
                            Me.Visible = True
                            Me.Update()
                            Application.DoEvents()
                            UpdateInstances()
                        End If
                    End If
                End If

                ' With /uninstall and no instances the process ends at once without showing the
                ' form; otherwise the user is warned and the form is shown so instances can be
                ' removed.
                If arg.Trim.ToLower = "/uninstall" Then
                    If lvXIAServerInstances.Items.Count = 0 Then
                        End
                    Else
                        MessageBox.Show("XIA still has instances configured, these should be removed prior to finishing the Uninstallation.", "XIA Instances Detected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Visible = True
                    End If
                End If

            Next

            ' Reached on every path that does not end the process, so the form becomes visible
            ' once startup finishes.
            Me.Visible = True

        Catch ex As Exception
            LogError(ex.Message)
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A DirectoryEntry binds only when its data is first read, so reading Properties.Count is what
    ''' actually contacts IIS through the W3SVC metabase path. On failure the message for OS major
    ''' version 6 also asks for the IIS 6 Management Compatibility feature, and both messages are
    ''' rethrown for the timer to report.
    ''' </summary>
    Private Sub TestIISConnection()
        'Connect to the IIS Server
        Try
            Dim oWebServer As New DirectoryServices.DirectoryEntry("IIS://" & Environment.MachineName & "/W3SVC")
            Dim RootPropertyCount As Integer = oWebServer.Properties.Count
        Catch ex As Exception

            If System.Environment.OSVersion.Version.Major = 6 Then
                Throw New ApplicationException("XIA could not contact the IIS Service on this Server." & Environment.NewLine & "As this system is running the " & System.Environment.OSVersion.ToString & " please ensure that the ""IIS 6 Management Compatibility"" Windows Feature is enabled, that the IIS Services are installed and are enabled and started in the Services Control Panel." & Environment.NewLine & "The error reported was: " & ex.Message)
            Else
                Throw New ApplicationException("XIA could not contact the IIS Service on this Server." & Environment.NewLine & "The error reported was: " & ex.Message & Environment.NewLine & "Please ensure that the IIS Services are installed and are enabled and started in the Services Control Panel")
            End If

        End Try
    End Sub

    'Display XIA Instances
    Private Sub DisplayInstances()
        ' Reset for each instance so that a failed lookup never reuses the previous instance's
        ' path.
        Dim InstancePath As String
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False

            'Check the Source File
            Try

                ' The available version comes from the source DLL's file version. Any problem here
                ' aborts the whole refresh before the list is cleared, so the current list stays
                ' as it was.
                txtAvailableVersion.Text = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.StartupPath & "\SourceFiles\bin\XIAServer.dll").FileVersion

            Catch ex As Exception
                Throw New ApplicationException("There is an issue with the XIA Server Source Files: " & ex.Message, ex)
            End Try

            'Load the XIA Instances file 
            Dim XIAInstancesFilePath As String = Application.StartupPath & "\xiainstances.xml"
            Log("Reading Instances configuration file from " & XIAInstancesFilePath)
            ' On first run an empty configuration is created and saved, which gives an empty list.
            If Not System.IO.File.Exists(XIAInstancesFilePath) Then
                'Create a new instances configuration file 
                RunningConfiguration.oXIAInstances = New XIAInstances
                RunningConfiguration.oXIAInstances.SaveToFile(XIAInstancesFilePath)
            Else
                'Load the instances from the xml file
                RunningConfiguration.oXIAInstances = XIAInstances.LoadFromFile(XIAInstancesFilePath)
            End If

            'Check the instances configuration and that matching IIS settings
            'Start checking each instance
            Dim ThisInstance As XIAInstance
            Dim ThisItem As ListViewItem
            ' The list is rebuilt from the collection, so item N corresponds to collection entry
            ' N; ctxmDeleteInstance_Click relies on this.
            lvXIAServerInstances.Items.Clear()
            For Each ThisInstance In RunningConfiguration.oXIAInstances
                InstancePath = ""
                ThisItem = lvXIAServerInstances.Items.Add(ThisInstance.InstanceName, 0)

                'Find the Website for the instance 
                Try

                    Dim WebSite As New DirectoryServices.DirectoryEntry("IIS://" & Environment.MachineName & "/W3SVC/" & ThisInstance.WebSiteID.ToString)

                    'All we are looking for is if the Web Site ID has been found, comment is read for info
                    With ThisItem.SubItems
                        ' Three placeholder subitems are added first so the error handler can
                        ' always write to SubItems(2). Index 1 holds the version, index 2 the
                        ' status, and index 3 stays a dash.
                        .AddRange(New String() {"-", "-", "-"})
                    End With

                    'Get site comment
                    Dim SiteComment As String
                    Try
                        ' Reading ServerComment forces the bind, so failure means no site with
                        ' this ID exists. The comment value itself is not used further.
                        SiteComment = WebSite.Properties("ServerComment").Value.ToString
                    Catch ex As Exception
                        Throw New ApplicationException("Could not locate Web Site")
                    Finally
                        WebSite.Dispose()
                    End Try

                    'Find the Virtual Directory
                    Try

                        Dim VD As DirectoryServices.DirectoryEntry
                        ' For OS major version 5 the instance path is taken from the site's ROOT;
                        ' otherwise it is the virtual directory named after the instance under
                        ' ROOT.
                        If System.Environment.OSVersion.Version.Major = 5 Then
                            VD = New DirectoryServices.DirectoryEntry("IIS://" & Environment.MachineName & "/W3SVC/" & ThisInstance.WebSiteID.ToString & "/ROOT")
                        Else
                            VD = New DirectoryServices.DirectoryEntry("IIS://" & Environment.MachineName & "/W3SVC/" & ThisInstance.WebSiteID.ToString & "/ROOT/" & ThisInstance.InstanceName)
                        End If

                        Try
                            InstancePath = VD.Properties("Path").Value.ToString
                        Finally
                            VD.Dispose()
                        End Try

                        'Record Path in list item
                        ThisItem.Tag = InstancePath
                        ThisItem.ToolTipText = InstancePath

                    Catch ex As Exception
                        Throw New ApplicationException("Could not locate Instance: " & ex.Message)
                    End Try

                    'Check Instance DLL files
                    Dim XIACoreDLLPath As String = InstancePath & "\bin\xiaserver.dll"
                    ' The instance counts as OK only if its bin folder holds the core DLL.
                    If Not System.IO.File.Exists(XIACoreDLLPath) Then
                        Throw New ApplicationException("The XIA Core DLL was not found at " & XIACoreDLLPath)
                    End If

                    'Get version of XIA Core DLL
                    Dim oVerion As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(XIACoreDLLPath)
                    ' The installed DLL's file version is shown so it can be compared with the
                    ' available version.
                    ThisItem.SubItems(1).Text = oVerion.FileVersion
                    ThisItem.SubItems(2).Text = "OK"

                Catch ex As Exception
                    'Error loading instance reference from IIS system
                    Log("Error when reading instance " & ThisInstance.InstanceName & " - " & ex.Message)
                    ' A failure affects only this item, whose status shows the message, and the
                    ' loop moves on to the next instance.
                    ThisItem.SubItems(2).Text = "Error: " & ex.Message
                End Try
            Next

            Log("Reading Instances configuration Complete")


        Catch ex As Exception
            LogError(ex.Message)
        Finally
            ' Runs after any outcome, so the form is never left disabled or showing the wait
            ' cursor.
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Disposing the three wizard forms makes VB's default form instances create new ones on next
    ''' use, so the wizard starts without earlier input. ShowDialog blocks until the wizard closes,
    ''' and the list is then reloaded.
    ''' </summary>
    Private Sub ctxmNewInstance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmNewInstance.Click
        'Create a new instance

        'End existing configuration
        RunningConfiguration.oWizardConfiguration = New WizardConfiguration
        InstanceConfig_Location.Dispose()
        InstanceConfig_Security.Dispose()
        InstanceConfig_Finish.Dispose()

        'Display the wizard
        InstanceConfig_Location.ShowDialog()

        'Redisplay all instances
        DisplayInstances()
    End Sub

    Private Sub Log(ByVal Message As String)
        My.Application.Log.WriteEntry("Master Form: " & Message)
    End Sub

    ''' <summary>
    ''' Writes an Error entry and shows a blocking message box, so every caller pauses until the
    ''' user dismisses it.
    ''' </summary>
    Private Sub LogError(ByVal Message As String)
        My.Application.Log.WriteEntry("Exception: " & Message, TraceEventType.Error)
        MessageBox.Show(Message, "Exception Detected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    'Update Available Instances
    Private Sub UpdateInstances()
        Me.Cursor = Cursors.WaitCursor
        Dim ListItem As ListViewItem
        For Each ListItem In lvXIAServerInstances.Items
            If ListItem.Checked Then
                Try
                    Log("Updating Instance """ & ListItem.SubItems(1).Text & """ on site  """ & ListItem.SubItems(0).Text & """")
                    'Remove existing files
                    SelectivelyDeleteDirectory(ListItem.Tag.ToString)
                    Log("Destination files deleted")
                    'Copy New files
                    DirectoryCopy(Application.StartupPath & "\SourceFiles", ListItem.Tag.ToString)
                    'Update List view
                    ListItem.SubItems(1).Text = txtAvailableVersion.Text
                    ListItem.SubItems(2).Text = "Updated"
                Catch ex As Exception
                    LogError("XIA Instance Update failed for """ & ListItem.SubItems(1).Text & """ on site  """ & ListItem.SubItems(0).Text & """ Error: " & ex.Message)
                    ListItem.SubItems(2).Text = "Update Failed: " & ex.Message
                End Try
            End If
        Next
        Me.Cursor = Cursors.Default
        MessageBox.Show("Instance Update Complete", "Update Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    'Deletes the specified file and subdirectories but retains the app_data subfolder, required for ADO
    Private Sub SelectivelyDeleteDirectory(ByVal SoucePath As String)
        Dim CurrentDirectory As String = ""
        Try
            'Delete Subdirectories/files one level down
            Dim Subdirectory As String
            For Each Subdirectory In System.IO.Directory.GetDirectories(SoucePath)
                If System.IO.Path.GetFileName(Subdirectory).ToLower <> "app_data" Then
                    ' Remembers what was being deleted so the wrapped error message can say where
                    ' the failure happened.
                    CurrentDirectory = Subdirectory
                    Directory.Delete(Subdirectory, True)
                End If
            Next

            'Delete files not in the app_data subdirectory
            Dim LevelOneFile As String
            For Each LevelOneFile In Directory.GetFiles(SoucePath)
                CurrentDirectory = SoucePath & " [files]"
                'Ensure that the existing web.config from the destination application is not overwritten.
                'THis may be required for configuring the application environment and accessd
                If System.IO.Path.GetFileName(LevelOneFile).ToLower <> "web.config" Then
                    File.Delete(LevelOneFile)
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("Could not delete existing files: " & ex.Message & " - Current Directory: " & CurrentDirectory)
        End Try
    End Sub

    'Copies the contents of a source directory to the destination directory
    Private Sub DirectoryCopy(ByVal SourceDirectory As String, ByVal DestinationDirectory As String)

        ' Get the file contents of the SourceDirectory directory.
        Dim LevelOneFile As String
        ' Get the subdirectories for the specified directory.
        Dim LevelOneDirectory As String

        ' If the destination directory doesn't exist, create it. 
        If Not Directory.Exists(DestinationDirectory) Then
            Directory.CreateDirectory(DestinationDirectory)
        End If
        Dim FileName As String
        Dim DestinationFilePath As String
        Dim DestinationDirectoryName As String
        Dim DestinationDirectoryPath As String
        ' File.Copy runs without overwrite, so it depends on the destination files having been
        ' deleted first. A file that still exists at the destination, for example inside a kept
        ' app_data folder, makes the copy throw.
        For Each LevelOneFile In Directory.GetFiles(SourceDirectory)
            FileName = System.IO.Path.GetFileName(LevelOneFile)
            ' Ignore the top-level web config file in source file areas.
            If FileName.ToLower = "web.config" AndAlso SourceDirectory = Application.StartupPath & "\SourceFiles" Then Continue For
            DestinationFilePath = System.IO.Path.Combine(DestinationDirectory, FileName)
            File.Copy(LevelOneFile, DestinationFilePath)
        Next

        For Each LevelOneDirectory In Directory.GetDirectories(SourceDirectory)
            DestinationDirectoryName = System.IO.Path.GetFileName(LevelOneDirectory)
            DestinationDirectoryPath = System.IO.Path.Combine(DestinationDirectory, DestinationDirectoryName)
            ' Recursing into each subfolder creates the matching destination folder before its
            ' files are copied.
            DirectoryCopy(LevelOneDirectory, DestinationDirectoryPath)
        Next
    End Sub

    Private Sub lnkShowDiagnostics_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkShowDiagnostics.LinkClicked, PictureBox1.Click
        ' Opens the log file's configured location through the shell.
        System.Diagnostics.Process.Start(My.Application.Log.DefaultFileLogWriter.CustomLocation.ToString)
    End Sub

    Private Sub ctxmDeleteInstance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmDeleteInstance.Click
        'Delete selected as instance
        If lvXIAServerInstances.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' The selected item's index gives the collection entry because DisplayInstances adds items
        ' in collection order.
        Dim Instance As XIAInstance = RunningConfiguration.oXIAInstances.Item(lvXIAServerInstances.SelectedItems(0).Index)
        DeleteInstance.RenderDeleteInstance(Instance)
        DisplayInstances()
    End Sub

    Private Sub ctxmMaster_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmMaster.Opening
        'Disable delete if there are no selected items
        ctxmDeleteInstance.Enabled = (Not (lvXIAServerInstances.SelectedItems.Count = 0))
        ctxmUpdateInstances.Enabled = (Not (lvXIAServerInstances.CheckedItems.Count = 0))
        ctxmUpdateInstances.Text = "Update " & lvXIAServerInstances.CheckedItems.Count.ToString & " selected instance(s)"
    End Sub

    Private Sub ctxmRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmRefresh.Click
        'Refresh display
        DisplayInstances()
    End Sub

    Private Sub ctxmUpdateInstances_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmUpdateInstances.Click
        UpdateInstances()
    End Sub

    ''' <summary>
    ''' Ends the whole application rather than just closing the form.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        End
    End Sub

    Private Sub llInstanceManagerHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llInstanceManagerHelp.LinkClicked, PictureBox2.Click
        'Show the help context sensitive
        Try
            ' Opens the help file at the instance management topic.
            Help.ShowHelp(Me, XIAHelpFile, System.Windows.Forms.HelpNavigator.Topic, "pages\Installation\instancemanagement.htm")
        Catch ex As Exception
            LogError("Error showing Help: " & ex.Message)
        End Try
    End Sub
End Class
