Imports System.Collections.Specialized
Imports System.Net
Imports System.Web.Configuration

Namespace Global.CALSANEX.XIA.Exchange

    ''' <summary>
    ''' Mailbox enabling for Exchange 2007 and 2010. The work is asked of the Exchange management
    ''' service whose address is set in the web.config appSettings key "ExchangeManagementService"
    ''' (for example http://exchange.example/xia-exchange/): it opens its connection to Exchange on
    ''' PrepareConnection, and enables a mailbox on Enable-Mailbox (Identity, Server, Database).
    ''' </summary>
    Public Class ExchangeAutomation

        Private ServiceAddress As String

        Public Sub New()
            ServiceAddress = WebConfigurationManager.AppSettings("ExchangeManagementService")
            If String.IsNullOrEmpty(ServiceAddress) Then
                Throw New ApplicationException("No Exchange management service is configured, please set ExchangeManagementService in the appSettings of the XIA Server web.config")
            End If
            If Not ServiceAddress.EndsWith("/") Then ServiceAddress &= "/"
        End Sub

        ''' <summary>
        ''' Asks the service to prepare its connection to Exchange 2010
        ''' </summary>
        Public Sub PrepareExchange2010()
            Dim Parameters As New NameValueCollection
            Parameters.Add("Version", "Exchange2010")
            CallService("PrepareConnection", Parameters)
        End Sub

        ''' <summary>
        ''' Enables the account's mailbox in the database "Server\StorageGroup\Store"
        ''' </summary>
        Public Sub MailBoxEnable2007(ByVal AccountName As String, ByVal ExchangeServer As String, ByVal StorageGroup As String, ByVal MailboxStore As String)
            EnableMailbox(AccountName, ExchangeServer, ExchangeServer & "\" & StorageGroup & "\" & MailboxStore)
        End Sub

        ''' <summary>
        ''' Enables the account's mailbox in the database named by the store (Exchange 2010 has no storage groups)
        ''' </summary>
        Public Sub MailBoxEnable2010(ByVal AccountName As String, ByVal ExchangeServer As String, ByVal MailboxStore As String)
            EnableMailbox(AccountName, ExchangeServer, MailboxStore)
        End Sub

        Private Sub EnableMailbox(ByVal AccountName As String, ByVal ExchangeServer As String, ByVal Database As String)
            Dim Parameters As New NameValueCollection
            Parameters.Add("Identity", AccountName)
            Parameters.Add("Server", ExchangeServer)
            Parameters.Add("Database", Database)
            CallService("Enable-Mailbox", Parameters)
        End Sub

        ''' <summary>
        ''' Posts the command to the service; a refusal becomes an exception carrying the service's answer
        ''' </summary>
        Private Function CallService(ByVal Command As String, ByVal Parameters As NameValueCollection) As String
            Using Client As New WebClient
                Client.UseDefaultCredentials = True
                Try
                    Return Text.Encoding.UTF8.GetString(Client.UploadValues(ServiceAddress & Command, "POST", Parameters))
                Catch ex As WebException
                    Dim Answer As String = ex.Message
                    If ex.Response IsNot Nothing Then
                        Using Reader As New IO.StreamReader(ex.Response.GetResponseStream())
                            Answer = Reader.ReadToEnd()
                        End Using
                    End If
                    Throw New ApplicationException("The Exchange management service could not complete " & Command & ": " & Answer, ex)
                End Try
            End Using
        End Function

    End Class

End Namespace
