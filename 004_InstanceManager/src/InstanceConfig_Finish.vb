Imports System.IO
Imports System.Security.AccessControl

Public Class InstanceConfig_Finish

    Private Sub InstanceConfig_Finish_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvConfigurationSummary.Items.Clear()

        AddLine("Instance Name: ", RunningConfiguration.oWizardConfiguration.InstanceName)
        AddLine("Path: ", RunningConfiguration.oWizardConfiguration.Path)
        AddLine("Licence File: ", RunningConfiguration.oWizardConfiguration.LicenceFile)

        If RunningConfiguration.oWizardConfiguration.UseExistingAppPool Then
            AddLine("Application Pool Name: ", RunningConfiguration.oWizardConfiguration.ExistingAppPool)
        Else
            AddLine("User Account: ", RunningConfiguration.oWizardConfiguration.UserName)
            AddLine("Password:", "[NOT SHOWN]")
            AddLine("Domain Name: ", RunningConfiguration.oWizardConfiguration.DomainName)
        End If
    End Sub
    Private Sub AddLine(ByVal Item As String, ByVal Value As String)
        Dim oItem As ListViewItem
        oItem = lvConfigurationSummary.Items.Add(Item)
        oItem.SubItems.Add(Value)
        ' The click handler runs every step synchronously. DoEvents lets each added row repaint
        ' before the next step starts.
        Application.DoEvents()
        lvConfigurationSummary.Update()
        Me.Update()
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Hide()
        InstanceConfig_Security.Show()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' if the cancel button has been disabled, then the wizard has already been run
        If Not btnCancelWizard.Enabled Then
            ' The Cancel button is disabled on the first click, whether or not the install
            ' succeeded. A second click closes the form and never retries.
            Me.Dispose()
            Exit Sub
        End If

        btnBack.Enabled = False
        btnCancelWizard.Enabled = False
        btnOK.Enabled = False
        btnOK.Text = "Finish"

        Me.Cursor = Cursors.WaitCursor
        Dim bCanCommitToConfig As Boolean = False
        Try
            lvConfigurationSummary.Items.Clear()

            PreFlightChecks()
            ' This is set only once the preflight checks pass. From then on the Finally block
            ' records the instance even if a later step throws.
            bCanCommitToConfig = True

            ' Everything under Path is deleted recursively, including files that did not come from
            ' SourceFiles. This is why DirectoryCopy can copy without overwrite and
            ' DeployWebConfig always finds web.config absent.
            DestroySourceDirectory()
            DeploySourceFiles()
            SetNTFSPermissions()
            ' The application pool must be configured before ConfigureVirDir. The new-pool branch
            ' writes the chosen name into ExistingAppPool, and ConfigureVirDir reads it back as
            ' AppPoolId.
            ConfigureApplicationPool()
            ConfigureVirDir()
            RegisterScriptMappings()
            AddToIISGroup("IIS_WPG")
            AddToIISGroup("IIS_IUSRS")
            DeployWebConfig()
            RunSetSPN()

            MessageBox.Show("XIA Instance Configuration Complete", "Configuration Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' On this OS the instance has its own host-header site. Elsewhere it is a path under
            ' the default site.
            If System.Environment.OSVersion.Version.Major = 5 Then
                System.Diagnostics.Process.Start("http://" & RunningConfiguration.oWizardConfiguration.InstanceName)
            Else
                System.Diagnostics.Process.Start("http://localhost/" & RunningConfiguration.oWizardConfiguration.InstanceName)
            End If
        Catch ex As Exception
            lvConfigurationSummary.Visible = False
            grpbFailure.Visible = True
            txtFailureMessage.Text = "XIA Server was unable to configure this instance" & Environment.NewLine & _
                Environment.NewLine & ex.Message
        Finally
            Try
                Me.Cursor = Cursors.Default

                ' Errors from recording the instance go to LogError's message box, not to the
                ' failure panel, which may already be showing.
                If bCanCommitToConfig Then CommitToConfig()
            Catch ex As Exception
                LogError(ex.Message)
            End Try
            btnOK.Enabled = True
        End Try
    End Sub

    Private Sub PreFlightChecks()
        If Not DirectoryServices.DirectoryEntry.Exists("IIS://" & System.Environment.MachineName & "/W3SVC/AppPools") Then
            Throw New ApplicationException("The Application Pools could not be located on this Server")
        End If

        ' These samples are later copied from the deployed Path\SampleConfiguration, so they must
        ' exist in SourceFiles before anything is deleted.
        If Not IO.File.Exists(Application.StartupPath & "\SourceFiles\SampleConfiguration\web-sample.config") Then
            Throw New ApplicationException("The Sample Web.Config file was not found in the Source Directory")
        End If

        If Not IO.File.Exists(Application.StartupPath & "\SourceFiles\SampleConfiguration\automation-sample.config") Then
            Throw New ApplicationException("The Sample Automation.Config file was not found in the Source Directory")
        End If

        If Not IO.File.Exists(Application.StartupPath & "\setspn.exe") Then
            Throw New ApplicationException("The setspn.exe file was not found within the installation directory")
        End If
    End Sub

    Private Sub DestroySourceDirectory()
        If IO.Directory.Exists(RunningConfiguration.oWizardConfiguration.Path) Then
            IO.Directory.Delete(RunningConfiguration.oWizardConfiguration.Path, True)
        End If
    End Sub
    Private Sub DeploySourceFiles()
        IO.Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path)
        DirectoryCopy(Application.StartupPath + "\SourceFiles", RunningConfiguration.oWizardConfiguration.Path)

        IO.Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path + "\app_data")
        IO.Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path + "\app_data\licences")
        IO.Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path + "\app_data\audit")
        IO.Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path + "\app_data\plugins")

        ' The licence is stored under a fixed name, overwriting any existing file.
        IO.File.Copy(RunningConfiguration.oWizardConfiguration.LicenceFile, RunningConfiguration.oWizardConfiguration.Path + "\app_data\licences\xia.lic", True)
        AddLine("Deploy Source Files", "Complete")
    End Sub
    Private Sub DirectoryCopy(ByVal SourceDirectory As String, ByVal DestinationDirectory As String)
        If Not IO.Directory.Exists(DestinationDirectory) Then
            IO.Directory.CreateDirectory(DestinationDirectory)
        End If

        Dim DestFile As String
        Dim DestDir As String
        Dim SourceFile As String
        Dim FileName As String

        For Each SourceFile In IO.Directory.GetFiles(SourceDirectory)
            FileName = IO.Path.GetFileName(SourceFile)

            ' The name is compared case-insensitively with surrounding spaces trimmed, at the top
            ' level only, where DeployWebConfig writes the instance's own.
            If FileName.ToLower.Trim = "web.config" AndAlso SourceDirectory = Application.StartupPath + "\SourceFiles" Then
                ' do not overwrite the web.config file.
            Else
                DestFile = IO.Path.Combine(DestinationDirectory, FileName)
                ' There is no overwrite. This relies on the destination having just been recreated
                ' empty.
                IO.File.Copy(SourceFile, DestFile)
            End If
        Next

        Dim DirName As String

        For Each SourceDir As String In IO.Directory.GetDirectories(SourceDirectory)
            DirName = IO.Path.GetFileName(SourceDir)
            DestDir = IO.Path.Combine(DestinationDirectory, DirName)
            DirectoryCopy(SourceDir, DestDir)
        Next
    End Sub
    Private Sub ConfigureApplicationPool()
        Try
            Dim de As DirectoryServices.DirectoryEntry
            Dim dePool As New DirectoryServices.DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/AppPools")


            Dim AppPoolName As String

            ' if the user has specified an AppPool to use, IIS will
            ' fail if it does not exist. We should check for this
            ' as it is not caught in the preflight checks.
            If RunningConfiguration.oWizardConfiguration.UseExistingAppPool Then
                AppPoolName = RunningConfiguration.oWizardConfiguration.ExistingAppPool
                If DirectoryServices.DirectoryEntry.Exists( _
                    "IIS://" & System.Environment.MachineName & "/W3SVC/AppPools/" & AppPoolName) Then

                    de = New System.DirectoryServices.DirectoryEntry( _
                        "IIS://" & System.Environment.MachineName & "/W3SVC/AppPools/" & AppPoolName)

                Else
                    Throw New ApplicationException( _
                        "The specified application pool """ & AppPoolName & """ does not exist")
                End If
            Else
                ' Create a New AppPool. We will use the default name from the previous
                ' wizard page unless this exists in IIS. If this is the case, we will
                ' try names up to XIA_Instance10.

                Dim bAppPoolNameOK As Boolean = False

                AppPoolName = "XIA_" & RunningConfiguration.oWizardConfiguration.InstanceName

                ' The names tested are XIA_<name>, then XIA_<name>2 up to XIA_<name>9. For
                ' example, if XIA_Foo and XIA_Foo2 exist, the loop stops at XIA_Foo3.
                For i As Integer = 2 To 10
                    If Not DirectoryServices.DirectoryEntry.Exists( _
                        "IIS://" & System.Environment.MachineName & "/W3SVC/AppPools/" & AppPoolName) Then
                        bAppPoolNameOK = True
                        Exit For
                    Else
                        AppPoolName = "XIA_" & RunningConfiguration.oWizardConfiguration.InstanceName & i.ToString
                    End If
                Next

                ' If every tested name exists, AppPoolName already holds the suffix-10 name when
                ' the message is built.
                If Not bAppPoolNameOK Then
                    Throw New ApplicationException("XIA could not create the specified Application Pool as every combination tried up" & _
                        " to """ & AppPoolName & """ already exists")
                End If

                ' store the info back into the wizard config in case we need it for formatting later.
                RunningConfiguration.oWizardConfiguration.ExistingAppPool = AppPoolName

                de = dePool.Children.Add(AppPoolName, "IIsApplicationPool")

                de.Properties("AppPoolIdentityType").Value = 3  ' = Custom account
                ' The identity is read from the security page's text boxes. The other steps use
                ' the values held in oWizardConfiguration.
                de.Properties("WAMUserName").Value = InstanceConfig_Security.txtDomainName.Text & "\" & InstanceConfig_Security.txtUserName.Text
                de.Properties("WAMUserPass").Value = InstanceConfig_Security.txtPassword.Text
                de.CommitChanges()
            End If

            ' if v6.0 or later then we MUST set the .net version to 2.0 and classic.
            If System.Environment.OSVersion.Version.Major >= 6 Then
                ' This also runs for a pool chosen with UseExistingAppPool, so that pool's runtime
                ' version and pipeline mode are overwritten.
                de.Properties("ManagedRunTimeVersion").Value = "v2.0"
                de.Properties("ManagedPipelineMode").Value = 0
                de.CommitChanges()
            End If

            AddLine("Configure Application Pool", "Complete")

        Catch ex As Exception
            Throw New ApplicationException("Exception configuring Application Pool: " & ex.Message)
        End Try
    End Sub
    Private Sub ConfigureVirDir()
        Dim de As System.DirectoryServices.DirectoryEntry
        Dim deW3SVC As System.DirectoryServices.DirectoryEntry
        Dim deSite As System.DirectoryServices.DirectoryEntry

        Try
            ' loop the numbers until an unallocated number can be found.

            Dim strVDLabel As Integer = 2

            ' On Windows major version 5 the instance gets its own web site, bound by host header
            ' to the instance name. On later versions it becomes a virtual directory under site 1.
            ' The browser launch and the aspnet_regiis path follow the same split.
            If System.Environment.OSVersion.Version.Major = 5 Then
                ' userinput can tak care of ensuring that the correct name is used.
                ' We'll look through the existing W3SVC items, on Windows 2003 and above to find the lowest unallocated
                ' numeric new site. 

                Dim strVDName As String
                Dim deKids As DirectoryServices.DirectoryEntry

                Try
                    strVDName = "IIS://" & System.Environment.MachineName & "/W3SVC"
                    deW3SVC = New DirectoryServices.DirectoryEntry(strVDName)

                    For Each deKids In deW3SVC.Children
                        If deKids.SchemaClassName = "IIsWebServer" Then
                            ' make sure that this child is a numeric one and check whether it is higher or
                            ' lower than the current virdir suffix.

                            Dim strTag As String = deKids.Name
                            Dim dummy As Integer = 0
                            If Integer.TryParse(strTag, dummy) Then

                                ' Only numeric site names count, and the label never drops below
                                ' 2. For example, sites 1 and 3 give a new site ID of 4. Sites 1
                                ' and 2 give 3.
                                If CInt(deKids.Name) >= strVDLabel Then
                                    strVDLabel = CInt(deKids.Name) + 1
                                End If
                            End If
                        End If
                    Next
                Catch ex As Exception
                    Throw New ApplicationException("Could not enumerate existing Web Sites: " & ex.Message)
                End Try


                ' store the info in the web configuration for turning it into a virtualdirectory.
                RunningConfiguration.oWizardConfiguration.WebSiteID = strVDLabel.ToString
                RunningConfiguration.oWizardConfiguration.WebSiteName = RunningConfiguration.oWizardConfiguration.InstanceName

                deSite = deW3SVC.Children.Add(strVDLabel.ToString, "IIsWebServer")

                deSite.Properties("ServerComment").Value = RunningConfiguration.oWizardConfiguration.InstanceName
                deSite.Properties("ServerBindings").Value = ":80:" & RunningConfiguration.oWizardConfiguration.InstanceName
                deSite.Properties("ServerState").Value = "2"
                deSite.CommitChanges()

                AddLine("Web Site", "Complete")

                ' noow add a Root Virtual Directory directory.
                de = deSite.Children.Add("Root", "IIsWebVirtualDir")

                de.CommitChanges()
            Else
                Dim strVDName As String

                strVDName = "IIS://" & System.Environment.MachineName & "/W3SVC/1"

                deSite = New DirectoryServices.DirectoryEntry(strVDName)

                ' store the info in the web configuration for turning it into a virtualdirectory.
                RunningConfiguration.oWizardConfiguration.WebSiteID = "1"
                ' If site 1 has no ServerComment, this throws and is reported as a web site
                ' configuration error.
                RunningConfiguration.oWizardConfiguration.WebSiteName = deSite.Properties("ServerComment").Value.ToString

                deSite = New DirectoryServices.DirectoryEntry(strVDName & "/Root")

                de = deSite.Children.Add(RunningConfiguration.oWizardConfiguration.InstanceName, "IIsWebVirtualDir")

                de.CommitChanges()
            End If

            de.Properties("Path").Value = RunningConfiguration.oWizardConfiguration.Path
            ' ExistingAppPool holds either the chosen pool or the name generated in
            ' ConfigureApplicationPool.
            de.Properties("AppPoolId").Value = RunningConfiguration.oWizardConfiguration.ExistingAppPool
            de.Properties("AuthFlags").Value = 4
            de.Properties("AccessFlags").Value = 513
            de.Properties("DefaultDoc").Value = "Default.aspx"
            de.CommitChanges()

            ' Move a WAM into the new Directory
            de.Invoke("AppCreate", 1)
            de.Properties("AppFriendlyName").Value = RunningConfiguration.oWizardConfiguration.InstanceName
            de.CommitChanges()

            AddLine("Virtual Directory", "Complete")

        Catch ex As Exception
            Throw New ApplicationException("An exception was detected when configuring the XIA Web Site: " & ex.Message)
        End Try
    End Sub
    Private Sub RegisterScriptMappings()
        Dim startInfo As ProcessStartInfo
        Dim proc As Process
        Dim txtResult As String = ""
        Try
            ' This uses aspnet_regiis from the runtime directory of the CLR this wizard runs on,
            ' not a version chosen per instance.
            Dim aspnetRegfile As String = System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory() & "\aspnet_regiis.exe"
            If Not File.Exists(aspnetRegfile) Then
                Throw New ApplicationException("The aspnet_regiis.exe file was not found in the path """ & aspnetRegfile & """")
            End If

            startInfo = New ProcessStartInfo
            startInfo.FileName = aspnetRegfile

            ' on windows 2003 the instance has its own web site
            If System.Environment.OSVersion.Version.Major = 5 Then
                startInfo.Arguments = " -s " & QuoteArgument("W3SVC/" & RunningConfiguration.oWizardConfiguration.WebSiteID & "/ROOT")
            Else
                startInfo.Arguments = " -s " & QuoteArgument("W3SVC/1/Root/" & RunningConfiguration.oWizardConfiguration.InstanceName)
            End If

            startInfo.RedirectStandardOutput = True
            startInfo.UseShellExecute = False
            startInfo.CreateNoWindow = True

            proc = Process.Start(startInfo)
            Dim progOut As StreamReader = proc.StandardOutput

            ' If the tool is still running after 60 s, reading ExitCode throws. That is handled as
            ' a failed registration.
            proc.WaitForExit(60000)

            Dim txtOutput As String = ""

            Try
                txtOutput = progOut.ReadToEnd()
            Catch ex As Exception
            End Try

            If proc.ExitCode <> 0 Then
                Throw New ApplicationException("The aspnet_regiis.exe command failed with exit code " & proc.ExitCode & " " & txtOutput)
            End If

            AddLine("Register ASP.NET Version", "Complete")

        Catch ex As Exception
            ' Failures here are only warned about and are not rethrown, so the remaining steps
            ' still run.
            Log("XIA Instance Manager could not run the aspnet_regiis.exe command")

            AddLine("Register ASP.NET Version", "Failed")
            MessageBox.Show("XIA Installation manager failed to register the correct version of ASP.NET to use for this Intance. " & _
                "Please use IIS Manager to confirm that this XIA Instance is using correct version." & Environment.NewLine & Environment.NewLine & _
                ex.Message, "Register ASP.NET", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Function QuoteArgument(ByVal Value As String) As String
        ' Embedded double quotes are removed rather than escaped. For example, ab"c becomes "abc".
        Return """" & Value.Replace("""", "") & """"
    End Function
    Private Sub SetNTFSPermissions()
        Try
            Dim directorySecurity As DirectorySecurity

            ' Protection is on and inherited rules are not copied, so Path gets exactly the four
            ' rules below.
            directorySecurity = New DirectorySecurity()
            ' Do not inherit the parent's rules.
            directorySecurity.SetAccessRuleProtection(True, False)

            ' SYSTEM - FullControl (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                                "SYSTEM", _
                                FileSystemRights.FullControl, _
                                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                                PropagationFlags.None, _
                                AccessControlType.Allow))

            ' Administrators - FullControl (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                                "Administrators", _
                                FileSystemRights.FullControl, _
                                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                                PropagationFlags.None, _
                                AccessControlType.Allow))

            ' Users (local ONLY, not the domain's user group) - 
            ' ReadAndExecute (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                                "Users", _
                                FileSystemRights.ReadAndExecute, _
                                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                                PropagationFlags.None, _
                                AccessControlType.Allow))

            ' Domain and User as specified (to run the AppPool under) - 
            ' Full Control (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                               RunningConfiguration.oWizardConfiguration.DomainName & "\" & RunningConfiguration.oWizardConfiguration.UserName, _
                               FileSystemRights.FullControl, _
                               InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                               PropagationFlags.None, _
                               AccessControlType.Allow))

            ' Set the access control on the directory.
            Directory.SetAccessControl(RunningConfiguration.oWizardConfiguration.Path, directorySecurity)

            ' Ensure that all children of the directory inherit the ACL.
            RecurseAndInherit(RunningConfiguration.oWizardConfiguration.Path)


            Dim oDir As DirectoryInfo
            ' This should be ensured by the deployment of the source directory. if not,. put it back in
            oDir = Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path & "\app_data")
            If Not oDir.Exists Then
                Directory.CreateDirectory(RunningConfiguration.oWizardConfiguration.Path + "\app_data")
            End If

            ' This must run after RecurseAndInherit on Path. That pass resets app_data to
            ' inherit-only, and this step then replaces its ACL with one that has no Users rule.
            directorySecurity = New DirectorySecurity()
            directorySecurity.SetAccessRuleProtection(True, False)

            ' SYSTEM - FullControl (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                                "SYSTEM", _
                                FileSystemRights.FullControl, _
                                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                                PropagationFlags.None, _
                                AccessControlType.Allow))

            ' Administrators - FullControl (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                                "Administrators", _
                                FileSystemRights.FullControl, _
                                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                                PropagationFlags.None, _
                                AccessControlType.Allow))

            ' Domain and User as specified (to run the AppPool under) - 
            ' Full Control (object and all below)
            directorySecurity.AddAccessRule(New FileSystemAccessRule( _
                               RunningConfiguration.oWizardConfiguration.DomainName & "\" & RunningConfiguration.oWizardConfiguration.UserName, _
                               FileSystemRights.FullControl, _
                               InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, _
                               PropagationFlags.None, _
                               AccessControlType.Allow))

            ' Set the access control on the directory.
            Directory.SetAccessControl(RunningConfiguration.oWizardConfiguration.Path + "\app_data", directorySecurity)

            ' Ensure that all children of the directory inherit the ACL.
            RecurseAndInherit(RunningConfiguration.oWizardConfiguration.Path + "\app_data")

            ' Add the appPool Account to export the data via NotesFactory
            Dim ofolder As String = System.Environment.GetEnvironmentVariable("windir") & "\temp"
            ' The rule is added to the existing ACL of %windir%\temp. If the folder does not
            ' exist, the step is skipped silently.
            If Directory.Exists(ofolder) Then
                Dim di As DirectoryInfo = New DirectoryInfo(ofolder)
                Dim ds As DirectorySecurity = di.GetAccessControl
                ds.AddAccessRule(New FileSystemAccessRule( _
                                RunningConfiguration.oWizardConfiguration.DomainName & "\" & RunningConfiguration.oWizardConfiguration.UserName, _
                                FileSystemRights.ReadData, _
                                AccessControlType.Allow))
                di.SetAccessControl(ds)
            End If

            AddLine("Set NTFS Permissions", "Complete")
        Catch ex As Exception
            Throw New ApplicationException("Error when setting the NTFS permissions on the installation directory: " & RunningConfiguration.oWizardConfiguration.Path & " - " & ex.Message, ex)
        End Try
    End Sub
    Private Sub RecurseAndInherit(ByVal PathName As String)
        Dim dirObject As String

        For Each dirObject In Directory.GetFiles(PathName)
            Dim fs As New FileSecurity()
            ' Writing a new, unprotected ACL with no rules of its own leaves each file and folder
            ' with only the rules inherited from the parent set above.
            fs.SetAccessRuleProtection(False, True)
            File.SetAccessControl(dirObject, fs)
        Next

        For Each dirObject In Directory.GetDirectories(PathName)
            Dim fs As New DirectorySecurity()
            fs.SetAccessRuleProtection(False, True)
            Directory.SetAccessControl(dirObject, fs)

            RecurseAndInherit(dirObject)
        Next
    End Sub
    Private Sub AddToIISGroup(ByVal GroupName As String)
        Try
            ' IIS_WPG and IIS_IUSRS are tried in turn. A group that does not exist on this machine
            ' is reported as not required.
            If DirectoryServices.DirectoryEntry.Exists("WinNT://" & System.Environment.MachineName & "/" & GroupName & ",group") Then
                Dim deActivedirectoryobject As New DirectoryServices.DirectoryEntry("WinNT://" & RunningConfiguration.oWizardConfiguration.DomainName & "/" & RunningConfiguration.oWizardConfiguration.UserName & ",user")
                Dim dnobj As ActiveDs.IADsUser
                dnobj = CType(deActivedirectoryobject.NativeObject, ActiveDs.IADsUser)

                Dim blFound As Boolean = False

                Dim de As New DirectoryServices.DirectoryEntry("WinNT://" & System.Environment.MachineName & "/" & GroupName & ",group")
                Dim objADGroup As ActiveDs.IADsGroup = CType(de.NativeObject, ActiveDs.IADsGroup)

                Dim strTemp2 As String
                Dim strTemp3 As String

                For Each elem As ActiveDs.IADs In objADGroup.Members
                    strTemp2 = elem.Parent + "/" + elem.Name
                    strTemp3 = "WinNT://" & RunningConfiguration.oWizardConfiguration.DomainName & "/" & RunningConfiguration.oWizardConfiguration.UserName
                    If strTemp2.ToLower = strTemp3.ToLower Then
                        blFound = True
                        Exit For
                    End If
                Next
                If Not blFound Then
                    Try
                        objADGroup.Add(deActivedirectoryobject.Path)
                    Catch ex As Exception
                        ' If the account is already a member, detected by this HRESULT or message
                        ' text, it counts as success. Any other error is rethrown.
                        If ex.Message.Contains("0x80070562") Or ex.Message.Contains("already a member of the group") Then
                        Else
                            Throw
                        End If
                    End Try
                    AddLine("Added user to " & GroupName, "Complete")
                Else
                    AddLine("Add user to " & GroupName, "Already Complete")
                End If
            Else
                AddLine("Add user to " & GroupName, "Not required")
            End If
        Catch ex As Exception
            Throw New ApplicationException("There was an error when adding the XIA Service Account to the local IIS Group: " & ex.Message, ex)
        End Try
    End Sub
    Private Sub RunSetSPN()
        Dim startInfo As ProcessStartInfo
        Dim proc As Process
        Dim txtResult As String = ""
        Dim txtDomainName As String = ""
        Try
            If RunningConfiguration.oWizardConfiguration.RegisterSPN Then
                startInfo = New ProcessStartInfo
                startInfo.FileName = Application.StartupPath & "\setspn.exe"
                ' Two SPNs are added for the service account. The first is http/<instance>; the
                ' second adds the computer's domain, for example http/xia.ad.local.
                startInfo.Arguments = " -a " & QuoteArgument("http/" & RunningConfiguration.oWizardConfiguration.InstanceName) & " " & QuoteArgument(RunningConfiguration.oWizardConfiguration.DomainName & "\" & RunningConfiguration.oWizardConfiguration.UserName)
                Log("Running SetSPN with command line: " & startInfo.Arguments)
                startInfo.WindowStyle = ProcessWindowStyle.Minimized

                proc = Process.Start(startInfo)
                ' If setspn is still running after 60 s, reading ExitCode throws and the error is
                ' wrapped below.
                proc.WaitForExit(60000)

                If proc.ExitCode <> 0 Then
                    Throw New ApplicationException(" - SetSPN Exit code " & proc.ExitCode)
                End If

                AddLine("Create SPN for " & RunningConfiguration.oWizardConfiguration.InstanceName, "Complete")

                ' This throws when the computer is not in a domain. The first SPN has already been
                ' added at that point.
                txtDomainName = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain.ToString

                startInfo.Arguments = " -a " & QuoteArgument("http/" & RunningConfiguration.oWizardConfiguration.InstanceName & "." & txtDomainName) & " " & QuoteArgument(RunningConfiguration.oWizardConfiguration.DomainName & "\" & RunningConfiguration.oWizardConfiguration.UserName)
                Log("Running SetSPN with command line: " & startInfo.Arguments)

                proc = Process.Start(startInfo)
                proc.WaitForExit(60000)

                If proc.ExitCode <> 0 Then
                    Throw New ApplicationException(" - SetSPN Exit code " & proc.ExitCode)
                End If
                AddLine("Create SPN for " & RunningConfiguration.oWizardConfiguration.InstanceName & "." & txtDomainName, "Complete")
            Else
                AddLine("Create SPN bypassed", "Complete")
            End If
        Catch ex As Exception
            Throw New ApplicationException("There was an error when running the SetSPN Command: " & ex.Message, ex)
        End Try
    End Sub
    Private Sub DeployWebConfig()
        Try
            ' Existing files are kept. After DestroySourceDirectory and DirectoryCopy, web.config
            ' is always absent here, so it comes from the sample copied into
            ' Path\SampleConfiguration.
            If Not File.Exists(RunningConfiguration.oWizardConfiguration.Path & "\web.config") Then
                File.Copy(RunningConfiguration.oWizardConfiguration.Path & "\SampleConfiguration\web-sample.config", RunningConfiguration.oWizardConfiguration.Path & "\web.config")
            End If
            If Not File.Exists(RunningConfiguration.oWizardConfiguration.Path & "\App_Data\automation.config") Then
                File.Copy(RunningConfiguration.oWizardConfiguration.Path & "\SampleConfiguration\automation-sample.config", RunningConfiguration.oWizardConfiguration.Path & "\App_Data\automation.config")
            End If
            AddLine("Deploy Config Files", "Complete")
        Catch ex As Exception
            Throw New ApplicationException("Could not deploy the configuration files: " & ex.Message)
        End Try
    End Sub
    Private Sub CommitToConfig()
        Try
            ' WebSiteID is set by ConfigureVirDir, so its value depends on how far the install got
            ' before a failure.
            Dim oInstance As New XIAInstance(RunningConfiguration.oWizardConfiguration.WebSiteID, _
                                             RunningConfiguration.oWizardConfiguration.InstanceName)
            oInstance.UserName = RunningConfiguration.oWizardConfiguration.UserName
            oInstance.DomainName = RunningConfiguration.oWizardConfiguration.DomainName
            RunningConfiguration.oXIAInstances.Add(oInstance)
            RunningConfiguration.oXIAInstances.SaveToFile(Application.StartupPath & "\xiainstances.xml")
        Catch ex As Exception
            Throw New ApplicationException("Could not Commit the Configuration file: " & ex.Message, ex)
        End Try
    End Sub
    Private Sub Log(ByVal Message As String)
        My.Application.Log.WriteEntry("Installation Form: " & Message)
    End Sub
    Private Sub LogError(ByVal Message As String)
        My.Application.Log.WriteEntry("Installation Form Exception: " & Message, TraceEventType.Error)
        MessageBox.Show(Message, "Exception Detected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
