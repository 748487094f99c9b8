' Tears down one configured web instance: it removes the instance's content folder and its IIS
' site or virtual directory. It can also remove the instance's application pool and SPNs, then
' drops the instance from the saved instance list. RenderDeleteInstance stores the instance in
' oXIAInstance and shows the dialog, and btnOK_Click then runs each removal step in its own Try,
' so a failed step is reported in the summary list and later steps still run. The OS major version
' picks the metabase path and whether SPN removal is offered. Each result goes to the list view
' through AddLine and to the application log.
Imports System.DirectoryServices
Imports System.DirectoryServices.ActiveDirectory

Public Class DeleteInstance

    ''' <summary>
    ''' Set only by RenderDeleteInstance and read by btnOK_Click and CommitToConfig, so the form
    ''' must be opened through RenderDeleteInstance or those steps fail on Nothing.
    ''' </summary>
    Public oXIAInstance As XIAInstance

    Private Sub DeleteInstance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Environment.OSVersion.Version.Major > 5 Then
            '   Windows Server 2008+ do not support SPNs for Local System objects.
            '   As this tool only deals with Local System objects, SPNs should
            '   be disabled for this operating system.
            chkRemoveSPN.Checked = False
            chkRemoveSPN.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Blocks until the dialog closes, because ShowDialog is modal.
    ''' </summary>
    Public Sub RenderDeleteInstance(ByVal oXIAInstance As XIAInstance)
        '   This function will fill the UI with information

        '   Set up the XIA Instance for access throughout the rest of the application
        Me.oXIAInstance = oXIAInstance
        lblInstanceName.Text = oXIAInstance.InstanceName
        '   Show the form.
        ShowDialog()

    End Sub

    ''' <summary>
    ''' Adds a two-column row, then pumps messages and repaints so each step's result shows while
    ''' btnOK_Click is still running on the UI thread.
    ''' </summary>
    Private Sub AddLine(ByVal Item As String, ByVal Value As String)
        With lvConfigurationSummary
            With .Items.Add(Item)
                .SubItems.Add(Value)
            End With
            Application.DoEvents()
            .Update()
            Me.Update()
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Answering No leaves everything untouched, since the buttons are only disabled after
            ' confirmation.
            If MessageBox.Show("Are you sure you want to proceed with deleting the XIA Instance """ & oXIAInstance.InstanceName & """?", _
                               "Delete Instance", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor

            Dim de As DirectoryEntry

            If Environment.OSVersion.Version.Major = 5 Then
                de = New DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/" & oXIAInstance.WebSiteID.ToString & "/Root")
            Else
                de = New DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/" & oXIAInstance.WebSiteID.ToString & "/Root/" & oXIAInstance.InstanceName)
            End If

            ' Only Cancel is re-enabled in Finally, so OK stays disabled and the deletion cannot
            ' be run twice from the same form.
            btnOK.Enabled = False
            btnCancelWizard.Enabled = False


            '   Remove the directory
            Try
                Dim sPath As String = de.Properties("Path").Value.ToString
                ' Unchecked keeps the top-level App_Data folder and web.config file; checked
                ' removes the whole folder tree.
                If chkRemoveData.Checked = False Then
                    SelectivelyDeleteDirectory(sPath)
                Else
                    System.IO.Directory.Delete(sPath, True)
                End If
                AddLine("Delete Source Path", "Complete")
                Log("Deleted Directory " & sPath)
            Catch ex As Exception
                AddLine("Delete Source Path", "Failed: " & ex.Message)
            End Try

            '   Remove the application
            Try

                If Environment.OSVersion.Version.Major = 5 Then
                    ' Version 5 deletes the entire site node, while later versions delete only the
                    ' virtual directory; a failure on either path is reported as "Remove Web
                    ' Site".
                    Dim deApplication As New DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/" & oXIAInstance.WebSiteID.ToString)
                    Dim sPath As String = deApplication.Path
                    deApplication.DeleteTree()
                    AddLine("Remove Web Site", "Complete")
                    Log("Deleted Web Site " & sPath)
                Else
                    Dim deApplication As New DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/" & oXIAInstance.WebSiteID.ToString & "/Root/" & oXIAInstance.InstanceName)
                    Dim sPath As String = deApplication.Path
                    deApplication.DeleteTree()
                    AddLine("Remove Virtual Directory", "Complete")
                    Log("Remove Virtual Directory " & sPath)

                End If

            Catch ex As Exception
                AddLine("Remove Web Site", "Failed: " & ex.Message)
            End Try

            '   Remove the AppPool
            If chkRemoveApplicationPool.Checked Then
                Try
                    ' The pool name comes from the same entry bound before the directory and site
                    ' steps.
                    Dim sAppPool As String = de.Properties("AppPoolId").Value.ToString
                    Dim deAppPool As New DirectoryEntry("IIS://" & System.Environment.MachineName & "/W3SVC/AppPools/" & sAppPool)

                    Dim colApps() As Object
                    ' Any application still assigned to the pool makes this step fail with the
                    ' message below instead of deleting a shared pool.
                    colApps = deAppPool.Invoke("EnumAppsInPool", Nothing)
                    If colApps.Length <> 0 Then
                        Throw New ApplicationException("The Application Pool is in use by other Applications")
                    End If
                    deAppPool.DeleteTree()
                    If System.IO.Directory.Exists(deAppPool.Path) Then _
                        Throw New ApplicationException("Could not remove AppPool, please remove manually")
                    AddLine("Remove App Pool", "Complete")
                    Log("Deleted App Pool " & sAppPool)
                Catch ex As Exception

                    AddLine("Remove App Pool", "Failed: " & ex.Message)
                End Try
            End If

            '   Remove the SPN

            If chkRemoveSPN.Checked Then
                Try
                    Dim sHostName As String = ""
                    Dim sDomainName As String = ""


                    Dim oStartInfo As New ProcessStartInfo
                    ' setspn.exe is expected beside the application's executable.
                    oStartInfo.FileName = Application.StartupPath & "\setspn.exe"
                    ' For instance Prod and account DOMAIN\svc this gives -D "http/Prod"
                    ' "DOMAIN\svc", deleting the short host SPN from that account.
                    oStartInfo.Arguments = " -D " & QuoteArgument("http/" & oXIAInstance.InstanceName) & " " & QuoteArgument(oXIAInstance.DomainName & "\" & oXIAInstance.UserName)
                    Log("Running SetSPN with command line: " & oStartInfo.Arguments)
                    oStartInfo.WindowStyle = ProcessWindowStyle.Minimized
                    Using oProc As Process = Process.Start(oStartInfo)
                        ' Waits at most 60 seconds; if the process is still running then, reading
                        ' ExitCode throws and lands in the Catch below.
                        oProc.WaitForExit(60000)
                        If oProc.ExitCode <> 0 Then
                            Throw New ApplicationException(" - SetSPN Exit code " & oProc.ExitCode)
                        End If
                    End Using
                    AddLine("Clear SPN for " & oXIAInstance.InstanceName, "Complete")


                    ' The same start info is reused with only the arguments changed, to delete the
                    ' fully qualified http/Prod.<domain> form; it is skipped if the short form
                    ' failed, since both share one Try.
                    Dim strDomainName As String = Domain.GetComputerDomain.ToString
                    oStartInfo.Arguments = " -D " & QuoteArgument("http/" & oXIAInstance.InstanceName & "." & _
                                            strDomainName) & " " & QuoteArgument(oXIAInstance.DomainName & "\" & oXIAInstance.UserName)
                    Log("Running SetSPN with command line: " & oStartInfo.Arguments)

                    Using oProc As Process = Process.Start(oStartInfo)
                        oProc.WaitForExit(60000)
                        If oProc.ExitCode <> 0 Then
                            Throw New ApplicationException(" - SetSPN Exit code " & oProc.ExitCode)
                        End If
                    End Using
                    AddLine("Clear SPN for " & oXIAInstance.InstanceName & "." & strDomainName, "Complete")

                Catch ex As Exception
                    AddLine("Error removing SPN: " & ex.Message, "Error")
                End Try
            End If

            '   If necessary, commit the modification to the XIAApps
            CommitToConfig()

        Catch ex As Exception
            ' Reached only for errors outside the per-step Try blocks; they are logged as errors
            ' and shown to the user.
            LogError(ex.Message)
        Finally
            Cursor = Cursors.Default
            btnCancelWizard.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Embedded quotes are stripped and trailing backslashes trimmed so the closing quote stays
    ''' literal, e.g. C:\x\ becomes "C:\x"; Nothing becomes an empty quoted pair.
    ''' </summary>
    Private Function QuoteArgument(ByVal Value As String) As String
        '   Wrap a value as a single command line argument
        Return """" & If(Value, "").Replace("""", "").TrimEnd("\"c) & """"
    End Function

    ''' <summary>
    ''' Works on the top level only: folders are compared case-insensitively against app_data, and a
    ''' nested App_Data inside another folder is deleted along with its parent.
    ''' </summary>
    Private Sub SelectivelyDeleteDirectory(ByVal SoucePath As String)

        For Each sDirectory As String In System.IO.Directory.GetDirectories(SoucePath)
            If System.IO.Path.GetFileName(sDirectory).ToLower <> "app_data" Then _
                System.IO.Directory.Delete(sDirectory, True)
        Next
        For Each sDirectory As String In System.IO.Directory.GetFiles(SoucePath)
            If System.IO.Path.GetFileName(sDirectory).ToLower <> "web.config" Then _
                System.IO.File.Delete(sDirectory)
        Next

    End Sub

    ''' <summary>
    ''' Runs after all the removal steps whether they succeeded or not, and overwrites
    ''' xiainstances.xml beside the executable.
    ''' </summary>
    Private Sub CommitToConfig()
        RunningConfiguration.oXIAInstances.Remove(oXIAInstance)
        RunningConfiguration.oXIAInstances.SaveToFile(Application.StartupPath & "\xiainstances.xml")
    End Sub

    Private Sub btnCancelWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelWizard.Click
        ' Dispose closes the form, which ends the ShowDialog call in RenderDeleteInstance.
        Dispose()
    End Sub

    Private Sub Log(ByVal Message As String)
        My.Application.Log.WriteEntry("Delete Instance Form: " & Message)
    End Sub

    ''' <summary>
    ''' Logs with Error severity and also shows a message box, so the user sees the failure.
    ''' </summary>
    Private Sub LogError(ByVal Message As String)
        My.Application.Log.WriteEntry("Delete Instance Exception: " & Message, TraceEventType.Error)

        MessageBox.Show(Message, "Exception Detected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub


End Class
