' Copies or moves a directory between file servers for one DirectoryMoveTask, reaching each drive
' through the server's administrative share. ExecuteAction first records the task name so audit
' messages carry it. It then checks both paths and turns them into UNC paths. After handling an
' existing destination, it either recurses through DirectoryCopy or calls Directory.Move. Outcomes
' are reported through the inherited TraceEvent, AuditEvent and ReportFailure.
Imports System.IO
Imports System.Security.AccessControl
Imports CALSANEX.XIA.Automation

Public Class DirectoryMoveAgent
    Inherits AutomationAgent

    ''' <summary>
    ''' Sets the name that AuditEvent and ReportFailure put into their messages.
    ''' </summary>
    Public Sub New()
        ' Set a name for this agent
        Me.AutomationAgentName = "Directory Move Agent"
    End Sub

    ''' <summary>
    ''' Any exception in the steps below, including the validation throws, goes to ReportFailure.
    ''' That method rethrows only when the task's failure action is Abort; otherwise the failure is
    ''' traced and this method returns normally without a success audit.
    ''' </summary>
    Public Sub ExecuteAction(ByVal oDirectoryMoveTask As DirectoryMoveTask)
        ' Load the appropriate values
        Dim strActionName As String = ""

        Try

            Me.AutomationTaskName = oDirectoryMoveTask.TaskName

            ' Validate the Source Path
            If Not oDirectoryMoveTask.SourceDirectoryPath.Substring(1, 1) = ":" Then
                ' Reached when the second character is not a colon, as it would be in a drive path
                ' like D:\Data. A path shorter than two characters makes Substring throw instead,
                ' which also ends in ReportFailure.
                Throw New ApplicationException("The specified source path """ & oDirectoryMoveTask.SourceDirectoryPath & """ is invalid")
            End If
            Dim SourcePath As String
            ' Builds a UNC path to the drive's admin share, so server FS1 and path D:\Data give
            ' \\FS1\D$\Data. Replace swaps every colon in the path, not just the drive one.
            SourcePath = "\\" & oDirectoryMoveTask.SourceFileServer & "\" & oDirectoryMoveTask.SourceDirectoryPath.Replace(":", "$")
            TraceEvent("Testing existance of Source Directory: " & SourcePath & "...")
            If Not Directory.Exists(SourcePath) Then
                Throw New ApplicationException("The specified Source Path """ & SourcePath & """ does not exist")
            End If
            TraceEvent("OK - Source Path Exists")

            ' Validate the Destination path - (make sure no file there)
            If Not oDirectoryMoveTask.DestinationDirectoryPath.Substring(1, 1) = ":" Then
                Throw New ApplicationException("The specified Destination path """ & oDirectoryMoveTask.DestinationDirectoryPath & """ is invalid")
            End If

            Dim DestinationPath As String
            DestinationPath = "\\" & oDirectoryMoveTask.DestinationFileServer & "\" & oDirectoryMoveTask.DestinationDirectoryPath.Replace(":", "$")
            TraceEvent(" Testing existance of a file in the Destination Directory: " & DestinationPath)
            ' Only a plain file at this path stops the task here; an existing directory is handled
            ' further down.
            If File.Exists(DestinationPath) Then
                Throw New ApplicationException("There is already a file that exists in the Destination path")
            End If

            ' Set the Action Name for event notifications...
            Dim strActionText As String
            If oDirectoryMoveTask.Action = DirectoryMoveTaskAction.CopyDirectory Then
                strActionText = "Copy Directory"
            Else
                strActionText = "Move Directory"
            End If
            strActionName = strActionText & " from " & SourcePath & " to " & DestinationPath

            ' See if the Destination Path Exists...
            TraceEvent(" Testing existance of Destination Directory: " & DestinationPath)
            ' An existing destination without permission to overwrite counts as success, so the
            ' task is logged as bypassed rather than failed.
            If Directory.Exists(DestinationPath) And Not oDirectoryMoveTask.OverwriteExistingDestination Then
                AuditEvent("Action " & strActionName & " was bypassed due to the Destination already existing, and XIA not being instructed to overwrite the destination", AuditType.Success)
                Exit Sub
            End If
            ' Deletes the whole existing destination tree first. This leaves Directory.Move an
            ' absent target, and means DirectoryCopy's non-overwriting File.Copy calls meet no
            ' existing files.
            If Directory.Exists(DestinationPath) Then Directory.Delete(DestinationPath, True)

            ' Perform the Action
            Select Case oDirectoryMoveTask.Action
                Case DirectoryMoveTaskAction.CopyDirectory
                    DirectoryCopy(SourcePath, DestinationPath, True)
                Case DirectoryMoveTaskAction.MoveDirectory
                    Directory.Move(SourcePath, DestinationPath)
            End Select

            AuditEvent("Action " & strActionName & " Complete", AuditType.Success)

        Catch ex As Exception
            ReportFailure(ex, oDirectoryMoveTask)
        End Try

    End Sub

    ''' <summary>
    ''' Recreates SourceDirectory's tree under DestinationDirectory, copying the files at each level
    ''' before recursing into its subdirectories. A destination folder is created only when it is
    ''' missing.
    ''' </summary>
    Private Sub DirectoryCopy(ByVal SourceDirectory As String, ByVal DestinationDirectory As String, _
        ByVal CopySubDirectories As Boolean)

        ' Create the destination directory (if it doesn´t exist already)
        TraceEvent("Copy Directory " & SourceDirectory & " to " & DestinationDirectory)
        If Not Directory.Exists(DestinationDirectory) Then
            Directory.CreateDirectory(DestinationDirectory)
        End If

        ' Get the files in the directory, and copy them to the new location.
        Dim fileNames As String() = Directory.GetFiles(SourceDirectory)
        For Each File As String In fileNames
            Dim strSourceFile As String = File
            Dim strFileName As String = Path.GetFileName(File)
            Dim strDestinationFile As String = Path.Combine(DestinationDirectory, strFileName)
            ' File is the loop variable here, so the IO namespace qualifies the File class. Copy
            ' without the overwrite flag throws if the target file already exists.
            IO.File.Copy(strSourceFile, strDestinationFile)

        Next File

        If CopySubDirectories Then
            ' Copy the subdirectories
            Dim DirectoryNames As String() = Directory.GetDirectories(SourceDirectory)
            For Each DirectoryName As String In DirectoryNames
                ' GetFileName on a directory path gives its last segment, e.g. \\FS1\D$\Data\Sub
                ' gives Sub, which is then appended to the destination.
                Dim strDirectory As String = Path.GetFileName(DirectoryName)
                Dim strDestinationDirectory As String = Path.Combine(DestinationDirectory, strDirectory)
                DirectoryCopy(DirectoryName, strDestinationDirectory, True)

            Next DirectoryName
        End If

    End Sub

End Class
