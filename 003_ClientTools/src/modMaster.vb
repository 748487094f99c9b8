Imports System.Windows.Forms
Imports System.DirectoryServices
Imports CALSANEX.XIA.Automation

'The base assembly for shared settings and objects
Module modMaster

    'XIA Core web service
    Public XIACore As xiacorews.XIACORE

    'XIA Automation web service
    Public oXIAAutomation As XIAAutomationWS.XIAAutomation

    'An instance of the XiaServerInformation class - this class holds all XIA wide information
    Public oXIAInformation As ClientTools.xiacorews.XIAServerInformation

    'An instance of the XIAServerConfiguration class - this class has all XIA configuration information
    Public oXIAConfiguration As ClientTools.xiacorews.XIAServerConfiguration

    'Help File Location
    Public XIAHelpFile As String = Application.StartupPath & "\XIAServer.chm"

    ''' <summary>
    ''' Version string of the running assembly, taken through reflection when the module is first
    ''' used.
    ''' </summary>
    Public VersionID As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

    Public XIAConnected As Boolean = False

    Public oConfiguration As New AutomationConfiguration
    ''' <summary>
    ''' When True, ValidateCertificate accepts any server certificate that has policy errors,
    ''' without asking the user.
    ''' </summary>
    Public IgnoreSSLSet As Boolean = False
    Public CurrentProfile As AutomationProfile = Nothing

    'Hash of the server certificate the user has chosen to proceed with
    Private AcceptedCertificateHash As String = Nothing

    ''' <summary>
    ''' Writes the text to the log, then fills and shows the shared error dialog modally. For
    ''' example, ErrorText "Connect failed" with an exception whose message is "Timeout" becomes
    ''' "Connect failed - Timeout". Recommendations follow after a blank line, one per line.
    ''' </summary>
    Public Sub ShowError(ByVal ErrorTitle As String, _
                         ByVal ErrorText As String, _
                         ByVal ex As Exception, _
                         ByVal Recommendations() As String)

        If Not ex Is Nothing Then
            LogEvent("Exception: " & ex.Message, TraceEventType.Error)
        End If
        frmError.lblErrorTitle.Text = ErrorTitle
        frmError.txtErrorMessage.Text = ErrorText

        If Not ex Is Nothing Then
            frmError.txtErrorMessage.Text &= " - " & ex.Message

            ' Only the first level of inner exception is added to the summary. Deeper levels
            ' appear only in the extended text from ex.ToString.
            If Not ex.InnerException Is Nothing Then
                frmError.txtErrorMessage.Text &= " - " & ex.InnerException.Message
            End If
        End If

        If Not Recommendations Is Nothing Then
            frmError.txtErrorMessage.Text &= Environment.NewLine & Environment.NewLine
            For Each oRecommendation As String In Recommendations
                frmError.txtErrorMessage.Text &= Environment.NewLine & oRecommendation
            Next
        End If

        If Not ex Is Nothing Then
            ' The dialog instance is reused, so an earlier call without an exception may have
            ' removed this tab. The Contains check puts it back without adding it twice.
            If Not frmError.tabcMaster.TabPages.Contains(frmError.tabExtendedInformation) Then
                frmError.tabcMaster.TabPages.Add(frmError.tabExtendedInformation)
            End If

            frmError.txtExtendedError.Text = ex.ToString


        Else
            ' Without an exception there is no stack trace to show, so the dialog shows only the
            ' summary.
            frmError.tabcMaster.TabPages.Remove(frmError.tabExtendedInformation)

        End If

        frmError.ShowDialog()

    End Sub

    ''' <summary>
    ''' Overload that logs at Information severity.
    ''' </summary>
    Public Sub LogEvent(ByVal Message As String)
        My.Application.Log.WriteEntry(Message, TraceEventType.Information)
    End Sub

    Public Sub LogEvent(ByVal Message As String, ByVal Severity As TraceEventType)
        My.Application.Log.WriteEntry(Message, Severity)
    End Sub

    Public Sub ShowLogFolder()
        ' Hands the log folder path to the shell, which opens it in the default file browser.
        Process.Start(My.Application.Log.DefaultFileLogWriter.CustomLocation.ToString)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order. No policy errors: accept. Ignore flag set: accept. No
    ''' certificate: reject. Hash matches the one the user accepted earlier: accept without asking.
    ''' Anything else: prompt the user. The hashes are hex strings and are compared without regard
    ''' to case.
    ''' </summary>
    Private Function ValidateCertificate(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.None Then
            Return True
        End If

        If IgnoreSSLSet = True Then
            Return True
        End If

        If certificate Is Nothing Then
            Return False
        End If

        If certificate IsNot Nothing AndAlso AcceptedCertificateHash IsNot Nothing AndAlso _
           String.Equals(certificate.GetCertHashString(), AcceptedCertificateHash, StringComparison.OrdinalIgnoreCase) Then
            Return True
        End If

        If MessageBox.Show( _
                            "The SSL Certificate of the XIA Server has Security Issues: " & _
                            Environment.NewLine & _
                            Environment.NewLine & _
                            "Issued To: " & certificate.Subject & Environment.NewLine & _
                            "Issue: " & sslPolicyErrors.ToString & _
                            Environment.NewLine & Environment.NewLine & _
                            "Would you like to proceed?", _
                            "SSL Certificate Issues", _
                             MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            ' Remembers the accepted certificate so later connections with the same certificate
            ' skip the prompt. Only one hash is kept, so accepting a different certificate
            ' replaces it.
            AcceptedCertificateHash = certificate.GetCertHashString()
            Return True
        End If

        ' The user chose No, so the connection is rejected.
        Return False
    End Function

    Sub New()
        ' Runs before the module's first use and registers the check process-wide with
        ' ServicePointManager, so it covers every HTTPS connection the process makes, not only the
        ' XIA web services.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate
    End Sub

End Module
