Imports System.Net
Imports System.Security
Imports System.Threading
Imports System.Xml

''' <summary>
''' Stands in for the XIA server's xiacore web service in the tests: it keeps the automation
''' configuration that the client sets and hands it back when the client asks for it.
''' </summary>
Friend Class FakeXiaServer
    Implements IDisposable

    Private Const XiaCoreNamespace As String = "http://www.calsanex-solutions.co.uk/xia/namespace/xiacore"
    Private ReadOnly oListener As New HttpListener
    Public ConfigurationXML As String
    Public ReadOnly Url As String
    Public SetCount As Integer

    Public Sub New(ByVal sConfigurationXML As String)
        ConfigurationXML = sConfigurationXML
        Dim iPort As Integer
        Dim oProbe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        oProbe.Start() : iPort = CType(oProbe.LocalEndpoint, IPEndPoint).Port : oProbe.Stop()
        Url = "http://127.0.0.1:" & iPort & "/"
        oListener.Prefixes.Add(Url)
        oListener.Start()
        Dim oThread As New Thread(AddressOf Serve) With {.IsBackground = True}
        oThread.Start()
    End Sub

    ''' <summary>Points the client's xiacore proxy at this server</summary>
    Public Sub Connect()
        modMaster.XIACore = New xiacorews.XIACORE With {.Url = Url & "webservice/xiacore.asmx"}
    End Sub

    Private Sub Serve()
        While oListener.IsListening
            Dim oContext As HttpListenerContext
            Try
                oContext = oListener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim oRequest As New XmlDocument
            oRequest.Load(oContext.Request.InputStream)
            Dim oCall As XmlElement = CType(oRequest.DocumentElement.FirstChild.FirstChild, XmlElement)
            Dim sResult As String = ""
            Select Case oCall.LocalName
                Case "GET_XIAAutomationConfiguration"
                    sResult = "<GET_XIAAutomationConfigurationResult>" & SecurityElement.Escape(ConfigurationXML) & "</GET_XIAAutomationConfigurationResult>"
                Case "GET_XIAServerInformation"
                    sResult = "<GET_XIAServerInformationResult><ServerName>" & Dns.GetHostName & "</ServerName></GET_XIAServerInformationResult>"
                Case "SET_XIAAutomationConfiguration"
                    ConfigurationXML = oCall.FirstChild.InnerText
                    SetCount += 1
            End Select
            Dim oBytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><" & oCall.LocalName & "Response xmlns=""" & XiaCoreNamespace & """>" & sResult & "</" & oCall.LocalName & "Response></soap:Body></soap:Envelope>")
            oContext.Response.ContentType = "text/xml; charset=utf-8"
            oContext.Response.OutputStream.Write(oBytes, 0, oBytes.Length)
            oContext.Response.Close()
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oListener.Close()
        modMaster.XIACore = Nothing
    End Sub
End Class
