Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' The site served as the README serves it (the server tests' RunningServer), with no mail server
''' or Exchange stand-in (the pages use neither)
''' </summary>
Public Class PagesSite
    Inherits RunningServer

    Public Sub New()
        MyBase.New(Regex.Replace(File.ReadAllText(Path.Combine(RepoRoot, "005_CALSANEXXIAAutomationPlugIn", "src", "web.config")),
                                 "key=""(MailServer|ExchangeManagementService)"" value=""[^""]*""", "key=""$1"" value="""""))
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
