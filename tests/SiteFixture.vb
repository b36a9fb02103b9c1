Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Starts the site through start.sh on a free port, on a database created afresh from
''' App_Data/IxviNo.sql, and stops it after the last test.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly Root As String = AppContext.BaseDirectory
    Public ReadOnly BaseUrl As String
    Private ReadOnly site As Process

    Public Sub New()
        Do Until File.Exists(Path.Combine(Root, "start.sh"))
            Root = Path.GetDirectoryName(Root)
        Loop
        File.Delete(Path.Combine(Root, "src", "App_Data", "IxviNo.db"))
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = "http://127.0.0.1:" & port & "/"
        Dim info As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = Root}
        info.Environment("PORT") = port.ToString()
        site = Process.Start(info)
        Dim deadline As Date = Now.AddMinutes(5)
        Do Until Answers(NewClient().GetAsync(BaseUrl & "RSS.aspx"))
            If site.HasExited OrElse Now > deadline Then Throw New InvalidOperationException("the site did not start")
            Threading.Thread.Sleep(1000)
        Loop
    End Sub

    Private Shared Function Answers(request As Task(Of HttpResponseMessage)) As Boolean
        Try
            Return request.Result.IsSuccessStatusCode
        Catch ex As AggregateException
            Return False
        End Try
    End Function

    Public Function NewClient() As HttpClient
        Return New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.Timeout = TimeSpan.FromMinutes(2)}
    End Function

    Public Function Read(client As HttpClient, page As String) As String
        Return client.GetStringAsync(BaseUrl & page).Result
    End Function

    ''' <summary>
    ''' Posts a page's form as a browser does: its hidden fields as served, then the given fields of
    ''' MainContent and, when given, a picture in fup_Picture. Redirects are followed.
    ''' </summary>
    Public Function Submit(client As HttpClient, page As String, fields As Dictionary(Of String, String),
                           Optional picture As Byte() = Nothing) As HttpResponseMessage
        Dim form As New MultipartFormDataContent()
        For Each hidden As Match In Regex.Matches(Read(client, page), "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form.Add(New StringContent(WebUtility.HtmlDecode(hidden.Groups(2).Value)), hidden.Groups(1).Value)
        Next
        For Each field In fields
            form.Add(New StringContent(field.Value), "ctl00$MainContent$" & field.Key)
        Next
        If picture IsNot Nothing Then form.Add(New ByteArrayContent(picture), "ctl00$MainContent$fup_Picture", "photo.jpg")
        Return client.PostAsync(BaseUrl & page, form).Result
    End Function

    ''' <summary>Signs in through Login.aspx; the answer is the page the client lands on.</summary>
    Public Function SignIn(client As HttpClient, user As String, password As String) As String
        Return Submit(client, "Login.aspx", New Dictionary(Of String, String) From {
            {"Login1$UserName", user}, {"Login1$Password", password}, {"Login1$LoginButton", "Log In"}}).Content.ReadAsStringAsync().Result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        site.Kill(True)
        site.WaitForExit()
    End Sub
End Class

<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
