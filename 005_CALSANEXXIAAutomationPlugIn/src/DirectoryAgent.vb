Imports System.DirectoryServices.AccountManagement
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Core
Imports System.Management
Imports System.Threading
Imports System.Security.Principal
Imports System.IO
Imports System.Security
Imports System.Security.AccessControl

''' <summary>
''' Creates or updates a folder on a file server, optionally shares it, takes ownership and writes
''' its NTFS permissions. Each run handles one DirectoryTask.
''' </summary>
Public Class DirectoryAgent
    Inherits AutomationAgent


    Public Sub New()
        AutomationAgentName = "Directory Create / Update Agent"
    End Sub


    ''' <summary>
    ''' Steps run in a fixed order: checks on the path, create the folder, the share action,
    ''' ownership, then NTFS permissions. Any step that fails ends the run through ReportFailure,
    ''' and the steps already done stay in place.
    ''' </summary>
    Public Sub ExecuteAction(ByVal oDirectoryTask As DirectoryTask)

        AutomationTaskName = oDirectoryTask.TaskName
        Dim sAction As String = ""


        Try
            ' A drive colon becomes an admin share, so server FS01 with path D:\Data\Team gives
            ' \\FS01\D$\Data\Team.
            Dim DestinationPath = "\\" & oDirectoryTask.FileServer & "\" & oDirectoryTask.DirectoryPath.Replace(":", "$")

            ' When the server is this machine or "localhost", the local path is used as given
            ' instead of the UNC form.
            If oDirectoryTask.FileServer.ToLower = Environment.MachineName.ToLower.Trim Or oDirectoryTask.FileServer.ToLower.Trim = "localhost" Then
                DestinationPath = oDirectoryTask.DirectoryPath
            End If

            ' A file at the target name would make CreateDirectory fail, so it is reported first
            ' with a clear message.
            If File.Exists(DestinationPath) Then
                Throw New ApplicationException("There is already a file that exists in the Destination path " & DestinationPath)
            End If

            If Not Path.IsPathRooted(DestinationPath) = True Then
                Throw New ApplicationException("The specified Desination path is not in the correct format, it must be a full local or UNC path")
            End If

            ' Any run of two dots is rejected, including inside a name such as "a..b", not only a
            ' parent reference.
            If DestinationPath.Contains("..") Then
                Throw New ApplicationException("Determined that the path contains a reference to .. - this is not permitted as it may constitute a security risk.")
            End If

            ' An existing folder without the update flag ends the run at this point. It is audited
            ' as a success, and no share or permission change is made.
            If Directory.Exists(DestinationPath) Then
                If Not oDirectoryTask.UpdateExistingDirectory Then
                    AuditEvent("Directory " & DestinationPath & " already exists and XIA has not been instructed to update it", AuditType.Success)
                    Exit Sub
                Else
                    sAction = "Update existing Directory " & DestinationPath
                End If
            Else
                sAction = "Create Directory " & DestinationPath
            End If

            TraceEvent("Action: " & sAction)

            'Creating Directory (in case it did not exist)
            If Not Directory.Exists(DestinationPath) Then
                Directory.CreateDirectory(DestinationPath)
            End If

            'Share the folder if specified
            Select Case oDirectoryTask.ShareDirectoryAction

                Case ShareDirectoryAction.CreateShare
                    Try
                        ' Shares already on this path are deleted first, and only then is the new
                        ' share created.
                        RemoveShares(DestinationPath)

                        'Specify a connection scope for the WMI connection
                        Dim oM_ConnScope = New ManagementScope("\\" & oDirectoryTask.FileServer & "\root\cimv2")

                        Dim oM_Class = New ManagementClass(oM_ConnScope, New ManagementPath("Win32_Share"), Nothing)

                        'Create a DACL Discretionary Access Control LIst
                        Dim col As ArrayList
                        Dim oM_DACL() As ManagementObject

                        ' When SharePermissions is Nothing, oM_DACL stays Nothing and is passed as
                        ' the DACL as it is.
                        If Not oDirectoryTask.SharePermissions Is Nothing Then
                            col = New ArrayList

                            ' One permission can add up to six entries, one for each Allow or Deny
                            ' flag set. Callers pass 0 for Allow and 1 for Deny.
                            For Each oSharePermission In oDirectoryTask.SharePermissions 'read the settings of each share permission

                                If oSharePermission.FullControl.Allow Then
                                    '2032127 =Full Control
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 2032127, 0))
                                End If

                                If oSharePermission.FullControl.Deny Then
                                    '2032127 =Full Control
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 2032127, 1))
                                End If

                                If oSharePermission.Change.Allow Then
                                    '1245631 =Change
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 1245631, 0))
                                End If

                                If oSharePermission.Change.Deny Then
                                    '1245631 =Change
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 1245631, 1))
                                End If

                                If oSharePermission.Read.Allow Then
                                    '1179817 =Read
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 1179817, 0))
                                End If

                                If oSharePermission.Read.Deny Then
                                    '1179817 =Read
                                    col.Add(WMISetACE(oM_ConnScope, oSharePermission, 1179817, 1))
                                End If

                            Next

                            ' An empty list gives ReDim oM_DACL(-1), which is a zero-length array
                            ' and not Nothing.
                            ReDim oM_DACL(col.Count - 1)
                            col.CopyTo(oM_DACL)

                        End If

                        Dim oM_Class_ACL = New ManagementClass(oM_ConnScope, New ManagementPath("Win32_SecurityDescriptor"), Nothing)
                        Dim oM_SecD As ManagementObject = oM_Class_ACL.CreateInstance
                        oM_SecD.Item("ControlFlags") = 4
                        oM_SecD.Item("DACL") = oM_DACL

                        'Create the share
                        Dim oInParam = oM_Class.GetMethodParameters("Create")
                        oInParam("Access") = oM_SecD
                        ' Path takes the path as the server sees it, not the UNC DestinationPath,
                        ' because the Create call runs on the file server.
                        oInParam("Path") = oDirectoryTask.DirectoryPath
                        oInParam("Name") = oDirectoryTask.ShareName
                        oInParam("Type") = 0
                        oInParam("Description") = oDirectoryTask.ShareDescription

                        ' When AllowMaximum is set, MaximumAllowed is left unset in the
                        ' parameters.
                        If Not oDirectoryTask.AllowMaximum Then
                            oInParam("MaximumAllowed") = oDirectoryTask.MaximumAllowed
                        End If

                        Dim oOutParam_Share = oM_Class.InvokeMethod("Create", oInParam, Nothing)


                        ' Every non-zero return code becomes an exception, which the catch below
                        ' wraps with the share name.
                        Select Case CInt(oOutParam_Share.Properties("ReturnValue").Value)
                            Case 0 'Return value of 0 means success
                            Case 2
                                Throw New ApplicationException("Access Denied")
                            Case 8
                                Throw New ApplicationException("Unknown Failure")
                            Case 22
                                Throw New ApplicationException("A Share with this name already exists")
                            Case Else
                                Throw New ApplicationException("Cannot Share the folder on Server: " & oDirectoryTask.FileServer & " error code: " & CInt(oOutParam_Share.Properties("ReturnValue").Value))
                        End Select


                        AuditEvent("Directory Shared as: " & oDirectoryTask.ShareName & " on " & oDirectoryTask.FileServer, AuditType.Success)

                    Catch Ex As Exception
                        Throw New ApplicationException("Could not create Share: """ & oDirectoryTask.ShareName & """ - " & Ex.Message, Ex)
                    End Try
                Case ShareDirectoryAction.DeleteShare
                    ' A path with no shares is not an error. It is only audited.
                    Dim ShareCount As Integer = RemoveShares(DestinationPath)
                    If ShareCount = 0 Then
                        AuditEvent("Directory Share unchanged as there are no Shares to Delete for this path", AuditType.Success)
                    End If
                Case ShareDirectoryAction.DoNotShare
                    AuditEvent("Directory Share unchanged", AuditType.Success)
            End Select

            ' Ownership is taken before the DACL is written, because an owner can change the DACL
            ' even without an explicit grant.
            Try
                If oDirectoryTask.XIATakeOwnership = True Then
                    ' Files directly in the folder always change owner. Subfolders change owner
                    ' only when InheritXIAOwnership is set.
                    SetOwnership(DestinationPath, oDirectoryTask.InheritXIAOwnership)
                    AuditEvent("The XIA Service Account " & WindowsIdentity.GetCurrent().Name & " has taken ownership of Directory " & DestinationPath, AuditType.Success)
                End If
            Catch ex As Exception
                Throw New ApplicationException("Failed to take Ownership of Directory " & DestinationPath & " - " & ex.Message, ex)
            End Try

            'Set NTFS Permissions
            Try

                ' dSecurity starts empty, so the folder's DACL becomes only the listed entries,
                ' and earlier explicit entries are not kept.
                If Not oDirectoryTask.InheritNTFSPermissions Then
                    ' Create a new DirectorySecurity object.
                    Dim dSecurity As New DirectorySecurity

                    ' Protect the directory from inherited rules.
                    dSecurity.SetAccessRuleProtection(True, False)

                    For Each oNTFSPermission In oDirectoryTask.NTFSPermissions 'read the settings of each NTFS permission

                        If oNTFSPermission.FullControl.Allow Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.FullControl, AccessControlType.Allow)
                        End If
                        If oNTFSPermission.FullControl.Deny Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.FullControl, AccessControlType.Deny)
                        End If

                        If oNTFSPermission.Modify.Allow Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Modify, AccessControlType.Allow)
                        End If
                        If oNTFSPermission.Modify.Deny Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Modify, AccessControlType.Deny)
                        End If

                        If oNTFSPermission.Read.Allow Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Read, AccessControlType.Allow)
                        End If
                        If oNTFSPermission.Read.Deny Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Read, AccessControlType.Deny)
                        End If

                        If oNTFSPermission.ReadAndExecute.Allow Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.ReadAndExecute, AccessControlType.Allow)
                        End If
                        If oNTFSPermission.ReadAndExecute.Deny Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.ReadAndExecute, AccessControlType.Deny)
                        End If

                        If oNTFSPermission.Write.Allow Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Write, AccessControlType.Allow)
                        End If
                        If oNTFSPermission.Write.Deny Then
                            AddNTFSACE(dSecurity, oNTFSPermission, FileSystemRights.Write, AccessControlType.Deny)
                        End If

                    Next

                    ' Set the new access settings.
                    Directory.SetAccessControl(DestinationPath, dSecurity)
                Else
                    ' The DACL written here holds no explicit entries and is unprotected, so
                    ' access comes from what the parent passes down.
                    Dim dSecurity As New DirectorySecurity

                    ' Allow inherited rules on the directory.
                    dSecurity.SetAccessRuleProtection(False, True)

                    ' Set the new access settings.
                    Directory.SetAccessControl(DestinationPath, dSecurity)
                    AuditEvent("Enabled NTFS inheritance for Directory " & oDirectoryTask.DirectoryPath & " on Server " & oDirectoryTask.FileServer, AuditType.Success)

                End If

                ' This runs after the folder's own ACL is written, so the files and folders below
                ' inherit the new entries.
                If oDirectoryTask.ReplaceNTFSPermissionsOnChild Then
                    AuditEvent("Replaced NTFS Permissions on SubDirectories of: " & oDirectoryTask.DirectoryPath & " on Server " & oDirectoryTask.FileServer, AuditType.Success)

                    RecurseAndInherit(DestinationPath)

                End If

            Catch e As Exception
                Throw New ApplicationException("Could not set NTFS Permissions: " & e.Message, e)
            End Try

            AuditEvent("Action " & sAction & " Complete", AuditType.Success)

        Catch ex As Exception
            ReportFailure(ex, oDirectoryTask)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every share on the server that DestinationPath points to whose path matches it, and returns how many
    ''' were found. The first failed delete throws, and shares already deleted stay deleted.
    ''' </summary>
    Private Function RemoveShares(ByVal DestinationPath As String) As Integer

        Dim sServer As String = Environment.MachineName
        Dim sSharePath As String = DestinationPath
        ' An admin share path such as \\FS01\D$\Data\Team is split into the server FS01 and the
        ' path as that server sees it, D:\Data\Team.
        If DestinationPath.StartsWith("\\") Then
            Dim sParts() As String = DestinationPath.Substring(2).Split(New Char() {"\"c}, 2)
            If sParts.Length = 2 AndAlso sParts(1).Length >= 2 AndAlso sParts(1)(1) = "$"c Then
                sServer = sParts(0)
                sSharePath = sParts(1).Substring(0, 1) & ":" & sParts(1).Substring(2)
            End If
        End If

        Dim oManagementScope = New ManagementScope("\\" & sServer & "\root\cimv2")

        ' The path goes inside a quoted WQL literal, so it is passed through
        ' AutomationSupport.JavaScriptEncode first.
        Dim oObjectQuery = New ObjectQuery("SELECT * FROM Win32_Share WHERE Path='" & AutomationSupport.JavaScriptEncode(sSharePath) & "'")

        Dim oManagementObjectSearcher = New ManagementObjectSearcher(oManagementScope, oObjectQuery)
        ' The query fails if the server does not answer within 30 seconds, so the run does not
        ' hang.
        oManagementObjectSearcher.Options.ReturnImmediately = True
        oManagementObjectSearcher.Options.Timeout = New TimeSpan(0, 0, 30)

        Dim oManagementObjectCollection As ManagementObjectCollection = oManagementObjectSearcher.Get()

        For Each oManagementObject As ManagementObject In oManagementObjectCollection

            Try
                Dim oDeleteResult = oManagementObject.InvokeMethod("Delete", Nothing)
                If CInt(oDeleteResult) <> 0 Then
                    Throw New ApplicationException("error code: " & CInt(oDeleteResult))
                End If
                AuditEvent("Directory Share: " & oManagementObject.Properties("Name").Value.ToString & " for path """ & DestinationPath & """ has been removed", AuditType.Success)
            Catch ex As Exception
                Throw New ApplicationException("Could not remove Share " & oManagementObject.Properties("Name").Value.ToString & " - " & ex.Message)
            End Try
        Next

        RemoveShares = oManagementObjectCollection.Count
    End Function


    ''' <summary>
    ''' Makes the account running this code the owner of PathName and of the files directly in it.
    ''' With RecurseDirectories it repeats the same for every subfolder.
    ''' </summary>
    Private Sub SetOwnership(ByVal PathName As String, ByVal RecurseDirectories As Boolean)

        Dim dSecurity As DirectorySecurity = Directory.GetAccessControl(PathName)

        dSecurity.SetOwner(New NTAccount(WindowsIdentity.GetCurrent().Name))
        Directory.SetAccessControl(PathName, dSecurity)

        Dim filePaths() As String = Directory.GetFiles(PathName)

        For Each filePath In filePaths

            Dim FileSecurity As FileSecurity = File.GetAccessControl(filePath)

            FileSecurity.SetOwner(New NTAccount(WindowsIdentity.GetCurrent().Name))
            File.SetAccessControl(filePath, FileSecurity)
        Next
        If RecurseDirectories Then
            Dim directoryPaths() As String = Directory.GetDirectories(PathName)

            For Each directoryPath In directoryPaths
                SetOwnership(directoryPath, RecurseDirectories)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gives every file and folder below PathName an empty, unprotected ACL, so each one takes its
    ''' entries from its parent. PathName itself is left as it is.
    ''' </summary>
    Private Sub RecurseAndInherit(ByVal PathName As String)

        Dim filePaths() As String = Directory.GetFiles(PathName)

        For Each filePath In filePaths
            Dim FileSecurity = New FileSecurity
            FileSecurity.SetAccessRuleProtection(False, True)
            File.SetAccessControl(filePath, FileSecurity)
        Next

        Dim directoryPaths() As String = Directory.GetDirectories(PathName)
        For Each directoryPath In directoryPaths
            Dim DirectorySecurity = New DirectorySecurity
            DirectorySecurity.SetAccessRuleProtection(False, True)
            Directory.SetAccessControl(directoryPath, DirectorySecurity)
            RecurseAndInherit(directoryPath)
        Next

    End Sub

    ''' <summary>
    ''' Each rule carries ContainerInherit and ObjectInherit with no propagation limit. It applies
    ''' to the folder, its subfolders and its files.
    ''' </summary>
    Private Sub AddNTFSACE(ByVal oDirectorySecurity As DirectorySecurity, ByVal oNTFSPermission As NTFSPermission, ByVal Permission As System.Security.AccessControl.FileSystemRights, ByVal ControlType As AccessControlType)

        TraceEvent("Adding NTFS Access Control Entry for Account Name: " & oNTFSPermission.AccountName & " - Permission: " & Permission.ToString & " - Control Type: " & ControlType.ToString)

        Dim UserSid As String = XIAShared.AccountName2SID(oNTFSPermission.AccountName)

        Dim myFileSystemAccessRule As New FileSystemAccessRule(oNTFSPermission.AccountName, Permission, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, ControlType)

        oDirectorySecurity.AddAccessRule(myFileSystemAccessRule)

    End Sub

    ''' <summary>
    ''' Builds one Win32_ACE for the share DACL. The trustee is resolved from the account name each
    ''' time an entry is added.
    ''' </summary>
    Private Function WMISetACE(ByVal oScope As ManagementScope, ByVal oSharePermission As SharePermission, ByVal accessMask As Integer, ByVal aceType As Integer) As ManagementObject
        Dim ot As New ManagementClass(oScope, New ManagementPath("Win32_ACE"), Nothing)

        Dim ac As ManagementObject = ot.CreateInstance

        ac("AccessMask") = accessMask
        ac("AceFlags") = 3
        ac("AceType") = aceType
        ac("Trustee") = WMISetTrustee(oScope, oSharePermission.AccountName)

        WMISetACE = ac
    End Function

    Private Function WMISetTrustee(ByVal oScope As ManagementScope, ByVal UserName As String) As ManagementObject
        Dim acct As New NTAccount(UserName)
        ' Translate throws when the name cannot be resolved. That failure surfaces as "Could not
        ' create Share".
        Dim sid As SecurityIdentifier = acct.Translate(GetType(SecurityIdentifier))
        ' VB array bounds are inclusive, so the upper bound is BinaryLength - 1
        Dim b(sid.BinaryLength - 1) As Byte
        sid.GetBinaryForm(b, 0)

        Dim ot As New ManagementClass(oScope, New ManagementPath("Win32_Trustee"), Nothing)

        Dim t As ManagementObject = ot.CreateInstance
        t("SID") = b
        t("SidLength") = sid.BinaryLength
        WMISetTrustee = t

    End Function

End Class
