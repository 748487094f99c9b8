' Stand-in for the Exchange management service (Exchange 2007/2010 cannot be had here). It answers
' the two commands CALSANEX.XIA.Exchange.ExchangeAutomation posts: "PrepareConnection", and
' "Enable-Mailbox" (Identity, Server, Database), which it records as one line
' "Identity<TAB>Database<TAB>Server" in the record file.
' Usage: mono ExchangeStandIn.exe http://127.0.0.1:8091/ /path/to/mailboxes.txt
Imports System.IO
Imports System.Net
Imports System.Text

Public Module ExchangeService

    Public Sub Main(ByVal Args As String())
        Dim Listener As New HttpListener
        Listener.Prefixes.Add(Args(0))
        Listener.Start()
        Console.WriteLine("Exchange stand-in listening on " & Args(0) & ", recording to " & Args(1))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Status As Integer = 200
            Dim Answer As String
            Try
                Dim Form As Specialized.NameValueCollection
                Using Reader As New StreamReader(Context.Request.InputStream, Encoding.UTF8)
                    Form = Web.HttpUtility.ParseQueryString(Reader.ReadToEnd())
                End Using
                Dim Segments As String() = Context.Request.Url.Segments
                Select Case Segments(Segments.Length - 1).TrimEnd("/"c)
                    Case "PrepareConnection"
                        Answer = "Connection to " & Form("Version") & " prepared"
                    Case "Enable-Mailbox"
                        If String.IsNullOrEmpty(Form("Identity")) OrElse String.IsNullOrEmpty(Form("Database")) Then
                            Status = 400
                            Answer = "Enable-Mailbox needs an Identity and a Database"
                        Else
                            SyncLock Listener
                                File.AppendAllText(Args(1), Form("Identity") & vbTab & Form("Database") & vbTab & Form("Server") & vbLf)
                            End SyncLock
                            Answer = "Mailbox enabled for " & Form("Identity") & " in " & Form("Database")
                        End If
                    Case Else
                        Status = 404
                        Answer = "Unknown command " & Context.Request.Url.AbsolutePath
                End Select
            Catch ex As Exception
                Status = 500
                Answer = ex.Message
            End Try
            Console.WriteLine(Status & " " & Answer)
            Dim Body As Byte() = Encoding.UTF8.GetBytes(Answer)
            Context.Response.StatusCode = Status
            Context.Response.ContentType = "text/plain; charset=utf-8"
            Context.Response.ContentLength64 = Body.Length
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.Close()
        Loop
    End Sub

End Module
