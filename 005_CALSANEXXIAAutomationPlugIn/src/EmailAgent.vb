Imports System.Net.Mail
Imports CALSANEX.XIA.Automation

''' <summary>
''' Sends one HTML notification email per EmailTask through the mail server set in the XIA
''' configuration.
''' </summary>
Public Class EmailAgent

    Inherits AutomationAgent

    Public Sub New()

        MyBase.New()

        'Set the automation agent name 
        AutomationAgentName = "Email Agent"

    End Sub


    ''' <summary>
    ''' Shadows hides the base ExecuteAction, so this version runs only when called through the
    ''' EmailAgent type. Exceptions go to ReportFailure rather than propagating from here.
    ''' </summary>
    Public Shadows Sub ExecuteAction(ByVal oEmailTask As EmailTask)

        Try

            'Firstly set the Automation Task Name of XIAServerAgent for Audit Logging purposes
            AutomationTaskName = oEmailTask.TaskName

            'First Makes the Connection
            TraceEvent("Starting Email Agent...")

            'Open XIA config file to get mail server from web.config
            Dim XIAConfig As New XIAServerConfiguration
            ' The configuration is reloaded for every email, so mail server changes take effect
            ' without a restart.
            XIAConfig.LoadConfiguration()

            'Makes the Connection to the Server
            Using mySmtpClient As New SmtpClient(XIAConfig.XIAGeneralSettings.MailServer, XIAConfig.XIAGeneralSettings.MailServerPort)

                'Create the new mail object 
                Using oMailMessage As New MailMessage()

                    'Sets the From 
                    oMailMessage.From = New MailAddress(XIAConfig.XIAGeneralSettings.MailServerFrom, "XIA Automation Server")

                    'Then Sets the Varibles 
                    oMailMessage.Subject = oEmailTask.Subject
                    ' Each entry must parse as an address. An invalid one throws here, and nothing is
                    ' sent.
                    For Each EmailTo As String In oEmailTask.EmailTo

                        oMailMessage.To.Add(EmailTo)

                    Next

                    'Sets the CCs
                    For Each EmailCC As String In oEmailTask.EmailCC

                        oMailMessage.CC.Add(EmailCC)

                    Next

                    'Sets the BCCs
                    For Each EmailBCC As String In oEmailTask.EmailBCC

                        oMailMessage.Bcc.Add(EmailBCC)

                    Next

                    'Sets the Email to HTML
                    oMailMessage.IsBodyHtml = True
                    ' The body is sent as HTML, so markup inside expanded variable values is rendered by
                    ' the mail client.
                    oMailMessage.Body = oEmailTask.MessageBody

                    ' Send blocks until the mail server accepts or rejects the message.
                    mySmtpClient.Send(oMailMessage)
                End Using
            End Using

            'Logs the success
            AuditEvent("Email Message Sent", AuditType.Success)

        Catch ex As Exception
            'reports failure 
            ReportFailure(ex, oEmailTask)

        End Try

    End Sub

End Class
