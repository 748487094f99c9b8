Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' The site served as the README serves it (scripts/start-server.sh), in a run folder of its own,
''' with no mail server or Exchange stand-in (the pages use neither)
''' </summary>
Public Class PagesSite
    Implements IDisposable

    Public ReadOnly RunPath As String = Path.Combine(Path.GetTempPath(), "xia-pages-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Address As String

    Public Sub New()
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Address = "http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Directory.CreateDirectory(SitePath)
        Dim Config As String = File.ReadAllText(Path.Combine(RepoRoot, "005_CALSANEXXIAAutomationPlugIn", "src", "web.config"))
        Config = Regex.Replace(Config, "key=""(MailServer|ExchangeManagementService)"" value=""[^""]*""", "key=""$1"" value=""""")
        File.WriteAllText(Path.Combine(SitePath, "web.config"), Config)
        Dim Output As String = Script("start-server.sh")
        If Not Output.Contains("XIA Server: ") Then Throw New ApplicationException("The server did not start: " & Output)
    End Sub

    Public ReadOnly Property SitePath As String
        Get
            Return Path.Combine(RunPath, "site")
        End Get
    End Property

    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim Folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(Folder.FullName, "XIA.sln"))
                Folder = Folder.Parent
            Loop
            Return Folder.FullName
        End Get
    End Property

    Private Function Script(ByVal Name As String) As String
        Dim Start As New ProcessStartInfo("bash", Path.Combine(RepoRoot, "scripts", Name)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Start.EnvironmentVariables("XIA_RUN") = RunPath
        Start.EnvironmentVariables("XIA_PORT") = Address.Substring(Address.LastIndexOf(":") + 1)
        Using Running As Process = Process.Start(Start)
            Dim Errors As Threading.Tasks.Task(Of String) = Running.StandardError.ReadToEndAsync()
            Script = Running.StandardOutput.ReadToEnd() & Errors.Result
            Running.WaitForExit()
        End Using
    End Function

    ''' <summary>
    ''' Signs the site in as the given user (the sign-in stand-in's settings in the site's web.config);
    ''' the site restarts on the change, so this waits until it answers again
    ''' </summary>
    Public Sub SignInAs(ByVal UserName As String, ByVal Administrator As Boolean)
        Dim Config As New XmlDocument
        Config.Load(Path.Combine(SitePath, "web.config"))
        CType(Config.SelectSingleNode("/configuration/appSettings/add[@key='SignInUserName']"), XmlElement).SetAttribute("value", UserName)
        CType(Config.SelectSingleNode("/configuration/appSettings/add[@key='SignInIsAdministrator']"), XmlElement).SetAttribute("value", Administrator.ToString.ToLower)
        Config.Save(Path.Combine(SitePath, "web.config"))
        Threading.Thread.Sleep(2000)
        Dim Browser As New Browser(Address)
        For i As Integer = 1 To 60
            If Browser.Get("about.aspx").Contains(UserName) Then Return
            Threading.Thread.Sleep(500)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Script("stop-server.sh")
        Try
            Directory.Delete(RunPath, True)
        Catch
        End Try
    End Sub

End Class

''' <summary>
''' Requests pages as a browser does: keeps the session cookie, and posts a page back with the
''' hidden fields (view state) of the page it last got
''' </summary>
Public Class Browser

    Private ReadOnly Client As HttpClient
    Public Page As String = ""
    Public Response As HttpResponseMessage

    Public Sub New(ByVal Address As String)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(Address & "/"), .Timeout = TimeSpan.FromMinutes(2)}
    End Sub

    Public Function [Get](ByVal Url As String) As String
        Return Keep(Client.GetAsync(Url).Result)
    End Function

    ''' <summary>Posts the last page back to Url, raising the postback event given, with the fields given</summary>
    Public Function PostBack(ByVal Url As String, ByVal EventTarget As String, ByVal EventArgument As String, ByVal ParamArray Fields As String()) As String
        Dim Content As New MultipartFormDataContent
        For Each Hidden As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            If Hidden.Groups(1).Value <> "__EVENTTARGET" AndAlso Hidden.Groups(1).Value <> "__EVENTARGUMENT" Then Content.Add(New StringContent(Net.WebUtility.HtmlDecode(Hidden.Groups(2).Value)), Hidden.Groups(1).Value)
        Next
        Content.Add(New StringContent(EventTarget), "__EVENTTARGET")
        Content.Add(New StringContent(EventArgument), "__EVENTARGUMENT")
        For i As Integer = 0 To Fields.Length - 1 Step 2
            If Fields(i + 1).StartsWith("@") Then
                Content.Add(New ByteArrayContent(File.ReadAllBytes(Fields(i + 1).Substring(1))), Fields(i), Path.GetFileName(Fields(i + 1).Substring(1)))
            Else
                Content.Add(New StringContent(Fields(i + 1)), Fields(i))
            End If
        Next
        Return Keep(Client.PostAsync(Url, Content).Result)
    End Function

    Private Function Keep(ByVal Answer As HttpResponseMessage) As String
        Response = Answer
        Page = Answer.Content.ReadAsStringAsync().Result
        Return Page
    End Function

    ''' <summary>The text of the element with the id given (tags stripped)</summary>
    Public Function Text(ByVal Id As String) As String
        Dim Found As Match = Regex.Match(Page, "<(\w+)[^>]* id=""" & Id & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        If Not Found.Success Then Return Nothing
        Return Net.WebUtility.HtmlDecode(Regex.Replace(Found.Groups(2).Value, "<[^>]*>", "")).Trim()
    End Function

End Class
