Imports CALSANEX.XIA.Automation
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports CALSANEX.XIA.Core

Public Class PasswordResetAgent
    Inherits AutomationAgent

    Private oPasswordResetTask As PasswordResetTask

    ''' <summary>Initialises a new password reset agent.</summary>
    Public Sub New()

        MyBase.New()
        AutomationAgentName = "Password Reset Agent"

    End Sub


    Public Sub ExecuteAction(ByVal oPasswordResetTask As PasswordResetTask)

        Try
            AutomationTaskName = oPasswordResetTask.TaskName
            Me.oPasswordResetTask = oPasswordResetTask
            TraceEvent("Starting Password Reset Agent...")

            TraceEvent(" Account Name: " & oPasswordResetTask.AccountName)
            If Not oPasswordResetTask.AccountName.Contains("\") Then
                Throw New ApplicationException("The password reset agent failed for account '" & oPasswordResetTask.AccountName & "' - the account must be in the format DomainName\Username.")
            End If

            ' "CORP\jsmith" gives domain "CORP" and account "jsmith". Any text after a second
            ' backslash is ignored.
            Dim arrAccountName() As String = oPasswordResetTask.AccountName.Split(New String() {"\"}, StringSplitOptions.None)
            Dim sDomain As String = arrAccountName(0)
            Dim sAccount As String = arrAccountName(1)

            Dim oPrincipalContext As New PrincipalContext(ContextType.Domain, sDomain)
            Dim oUserPrincipal As UserPrincipal = UserPrincipal.FindByIdentity(oPrincipalContext, IdentityType.SamAccountName, sAccount)
            ' The password is saved before the unlock flag is read. A later failure still leaves
            ' the new password in place.
            oUserPrincipal.SetPassword(oPasswordResetTask.Password)
            oUserPrincipal.Save()

            TraceEvent("Determining if the account is to be unlocked...")

            ' UnlockAccount is text. Only "True" or "False" in any letter case parse; any other
            ' value throws, and the run is reported as failed.
            If Boolean.Parse(oPasswordResetTask.UnlockAccount) Then
                TraceEvent(" - Ensuring account is unlocked...")
                oUserPrincipal.UnlockAccount()
            Else
                TraceEvent(" - Bypassing account unlock...")
            End If

            AuditEvent("Password reset for Account " & oPasswordResetTask.AccountName, AuditType.Success)

        Catch ex As Exception
            ReportFailure(New ApplicationException("Could not reset the Password for Account: " & oPasswordResetTask.AccountName & " - " & ex.Message, ex), oPasswordResetTask)

        End Try

    End Sub

End Class
