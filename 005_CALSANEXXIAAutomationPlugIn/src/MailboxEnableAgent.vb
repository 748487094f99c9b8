' Mailbox-enables an Active Directory user account described by a MailboxEnableTask, choosing the
' method by the task's Exchange version. ExecuteAction stores the task and the domain's LDAP
' parameters in fields that the private per-version methods read, so those methods depend on it
' running first. The 2000/2003 path binds to the user and creates the mailbox through CDOEXM,
' while the 2007 and 2010 paths delegate to ExchangeAutomation. Success is audited once after
' dispatch, and failures go through the inherited ReportFailure.
Imports CALSANEX.XIA.Exchange
Imports CALSANEX.XIA.Automation
Imports System.DirectoryServices
Imports System.Text
Imports CDOEXM

Public Class MailboxEnableAgent
    Inherits AutomationAgent

    ''' <summary>
    ''' Current task, set at the start of ExecuteAction and read by the MailboxEnable methods.
    ''' </summary>
    Private oMailboxEnableTask As MailboxEnableTask

    ''' <summary>
    ''' Parsed from the task's domain; MailboxEnable200x uses its DomainDN to finish the store path.
    ''' </summary>
    Private oTarget As LDAPParameters

    Public Sub New()
        ' Set a name for this agent
        Me.AutomationAgentName = "Mailbox Enable Agent"
    End Sub

    Public Sub ExecuteAction(ByVal oMailboxEnableTask As MailboxEnableTask)

        Try
            ' Set my task name and values
            Me.AutomationTaskName = oMailboxEnableTask.TaskName
            Me.oMailboxEnableTask = oMailboxEnableTask

            TraceEvent("Starting MailboxEnable Agent...")

            ' Load the Default Domain Target
            oTarget = ActiveDirectorySupport.ConvertLDAPPath("LDAP://" & oMailboxEnableTask.ActiveDirectoryDomain)

            ' Determine the Exchange environment that we will be operationg in...
            TraceEvent("Exchange Mode: " & oMailboxEnableTask.ExchangeMode.ToString)

            ' Exchange 2000 and 2003 share one path. Any other value throws and so reaches
            ' ReportFailure.
            Select Case oMailboxEnableTask.ExchangeMode

                Case ExchangeVersion.Exchange2000, ExchangeVersion.Exchange2003
                    ' Mailbox Enable for Exchange 2000 or 2003
                    MailboxEnable200x()

                Case ExchangeVersion.Exchange2007
                    ' Mailbox Enable for Exchange 2007
                    MailboxEnable2007()

                Case ExchangeVersion.Exchange2010
                    ' Mailbox Enable for Exchange 2010
                    MailboxEnable2010()

                Case Else
                    Throw New ApplicationException("Unknown Exchange Mode:  " & oMailboxEnableTask.ExchangeMode.ToString)

            End Select

            ' Finished - report success
            AuditEvent("Mailbox Enable User Account " & oMailboxEnableTask.ExchangeAccountName & " complete", AuditType.Success)

        Catch ex As Exception
            ' Rethrows, wrapped, only when the task's failure action is Abort. Otherwise the
            ' success audit above is skipped and the call returns normally.
            ReportFailure(ex, oMailboxEnableTask)
        End Try

    End Sub

    Private Sub MailboxEnable200x()

        ' Build the Mailbox Path to Create...
        Dim sNewMailboxPath As New StringBuilder
        sNewMailboxPath.AppendFormat("LDAP://CN={0},", oMailboxEnableTask.ExchangeMailboxStore)
        sNewMailboxPath.AppendFormat("CN={0}, CN=InformationStore, CN={1}, ", oMailboxEnableTask.ExchangeStorageGroup, oMailboxEnableTask.ExchangeServer)
        sNewMailboxPath.AppendFormat("CN=Servers, CN={0}, CN=Administrative Groups,", oMailboxEnableTask.ExchangeAdminGroup)
        sNewMailboxPath.AppendFormat("CN={0}, CN=Microsoft Exchange, CN=Services, ", oMailboxEnableTask.ExchangeOrganisation)
        sNewMailboxPath.AppendFormat("CN=Configuration, {0}", oTarget.DomainDN)

        ' Create the Mailbox
        TraceEvent("Exchange 2000/2003 Provision Creating Mailbox at path: " & sNewMailboxPath.ToString)

        ' - Bind directly to the User Object
        Using oParent As DirectoryEntry = ActiveDirectorySupport.LocateUserAccount(oMailboxEnableTask.ExchangeAccountName)

            ' Create the Mailbox
            Dim objMb As IMailboxStore = oParent.NativeObject
            ' NativeObject is the underlying ADSI user object, cast to the CDOEXM IMailboxStore
            ' interface so CreateMailbox can place the mailbox in the store path built above.
            objMb.CreateMailbox(sNewMailboxPath.ToString())
            ' Commit the changes for safety...
            oParent.CommitChanges()
        End Using

    End Sub

    Private Sub MailboxEnable2007()

        Dim oExchangeAutomation As New ExchangeAutomation
        ' The storage group is passed for Exchange 2007 but not for 2010 below, where only the
        ' server and mailbox store identify the location.
        oExchangeAutomation.MailBoxEnable2007(oMailboxEnableTask.ExchangeAccountName, oMailboxEnableTask.ExchangeServer, oMailboxEnableTask.ExchangeStorageGroup, oMailboxEnableTask.ExchangeMailboxStore)

        TraceEvent("Exchange 2007 Mailbox Enable Complete")

    End Sub

    Private Sub MailboxEnable2010()

        Dim oExchangeAutomation As New ExchangeAutomation
        oExchangeAutomation.MailBoxEnable2010(oMailboxEnableTask.ExchangeAccountName, oMailboxEnableTask.ExchangeServer, oMailboxEnableTask.ExchangeMailboxStore)

        TraceEvent("Exchange 2010 Mailbox Enable Complete")

    End Sub

End Class
