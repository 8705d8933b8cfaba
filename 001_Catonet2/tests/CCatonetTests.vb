Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports WEBSvr2
Imports Xunit

' Each test serves pages from a site folder of its own, through CCatonet and the stand-in server.
Public Class CCatonetTests

    ''' <summary>
    ''' Takes the pages as name/content pairs, so Site("a.aspx", "x") writes a.aspx containing x.
    ''' Each call gets a new random folder under the temp path. Program.PrepareSite runs only after
    ''' every page is written.
    ''' </summary>
    Private Shared Function Site(ParamArray pages() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "catonet2-" & Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For i As Integer = 0 To pages.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, pages(i)), pages(i + 1))
        Next
        Program.PrepareSite(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Gives each call a fresh Response and, unless the test passes its own, a fresh CCatonet, so
    ''' requests share no state unless one CCatonet is passed to both. The processRequest flag goes
    ''' straight to Program.Serve and defaults to False.
    ''' </summary>
    Private Shared Function Serve(server As Server, request As Request, Optional processRequest As Boolean = False, Optional catonet As CCatonet = Nothing) As Response
        Dim response As New Response()
        Program.Serve(If(catonet, New CCatonet()), server, request, response, processRequest)
        Return response
    End Function

    ''' <summary>
    ''' Decodes the response body as UTF-8; the static-file test compares raw bytes instead.
    ''' </summary>
    Private Shared Function Text(response As Response) As String
        Return Encoding.UTF8.GetString(response.Output.ToArray())
    End Function

    <Fact>
    Public Sub ProcessRequestExRunsAPage()
        ' Any arguments after the client address are request headers written as "Name: value";
        ' this page echoes both the query value and the User-Agent header.
        Dim server As New Server(Site("echo.aspx", "<%@ Page Language=""C#"" %>q=<%= Request.QueryString[""q""] %> ua=<%= Request.UserAgent %>"), 80)
        Dim response = Serve(server, New Request(server, "GET", "/echo.aspx", "q=hello", "", "127.0.0.1", "User-Agent: Tester/1.0"))

        Assert.Equal(200, response.Code)
        Assert.Equal("text/html", response.ContentType)
        Assert.Contains("q=hello ua=Tester/1.0", Text(response))
    End Sub

    <Fact>
    Public Sub ProcessRequestReturnsServesAndTraces()
        Dim folder = Site("echo.aspx", "<%@ Page Language=""C#"" %>q=<%= Request.QueryString[""q""] %>")
        Dim server As New Server(folder, 80)
        Dim response As Response = Nothing
        ' The request runs on its own thread, and the join waits at most 30 seconds, so a hang
        ' fails the test instead of stalling the run.
        Dim worker As New Thread(Sub() response = Serve(server, New Request(server, "GET", "/echo.aspx", "q=plain", "", "127.0.0.1"), processRequest:=True))
        worker.Start()

        Assert.True(worker.Join(30000))
        Assert.Contains("q=plain", Text(response))
        ' The trace log is written inside the site folder, so each test reads only its own log.
        Dim log = File.ReadAllText(Path.Combine(folder, "websvr.net.log"))
        Assert.Contains("[New request for] /echo.aspx", log)
        Assert.Contains("Complete request finish", log)
    End Sub

    <Fact>
    Public Sub FormPostReachesThePage()
        Dim server As New Server(Site("form.aspx", "<%@ Page Language=""C#"" %>name=<%= Request.Form[""name""] %>"), 80)
        ' Content-Length 17 is the exact length of "name=posted+value" (5 + 6 + 1 + 5). The + must
        ' decode to a space, as the assertion expects.
        Dim response = Serve(server, New Request(server, "POST", "/form.aspx", "", "name=posted+value", "127.0.0.1", "Content-Type: application/x-www-form-urlencoded", "Content-Length: 17"))

        Assert.Contains("name=posted value", Text(response))
    End Sub

    <Fact>
    Public Sub RedirectGives302AndLocation()
        Dim server As New Server(Site("go.aspx", "<%@ Page Language=""C#"" %><% Response.Redirect(""/there.aspx""); %>"), 80)
        Dim response = Serve(server, New Request(server, "GET", "/go.aspx", "", "", "127.0.0.1"))

        Assert.Equal(302, response.Code)
        Assert.Contains(New KeyValuePair(Of String, String)("Location", "/there.aspx"), response.Headers)
    End Sub

    <Fact>
    Public Sub StaticFileComesBackAsItsBytes()
        ' ChrW(233) and the &amp; entity make the file differ from any re-encoded or unescaped
        ' copy, so only a byte-for-byte pass-through matches.
        Dim folder = Site("page.html", "<p>caf" & ChrW(233) & " &amp; more</p>")
        Dim server As New Server(folder, 80)
        Dim response = Serve(server, New Request(server, "GET", "/page.html", "", "", "127.0.0.1"))

        Assert.Equal(File.ReadAllBytes(Path.Combine(folder, "page.html")), response.Output.ToArray())
    End Sub

    <Fact>
    Public Sub MissingSiteGivesTheErrorPageWithTheMessageEncoded()
        ' The folder is never created, so serving the page fails and the error page is returned.
        Dim server As New Server(Path.Combine(Path.GetTempPath(), "catonet2-missing-" & Path.GetRandomFileName()), 80)
        Dim page = Text(Serve(server, New Request(server, "GET", "/echo.aspx", "", "", "127.0.0.1")))

        Assert.StartsWith("<html><body><H1>Error while executing .NET page</H1><p>Internal error <b>", page)
        ' The message names the assembly in single quotes, so finding &#39; and no raw apostrophe
        ' shows the message was HTML-encoded.
        Assert.Contains("&#39;Catonet2, Version=", page)
        Assert.DoesNotContain("'Catonet2", page)
    End Sub

    <Fact>
    Public Sub NextRequestIsServedAfterTheApplicationUnloads()
        Dim server As New Server(Site("unload.aspx", "<%@ Page Language=""C#"" %><% HttpRuntime.UnloadAppDomain(); %>",
                                      "echo.aspx", "<%@ Page Language=""C#"" %>served"), 80)
        ' Both requests share this one CCatonet, so the second request can only succeed if
        ' CCatonet rebuilds its host after the unload.
        Dim catonet As New CCatonet()
        ' As the server does, the request runs on a thread of its own: Mono aborts the threads
        ' that ran in a domain when it unloads.
        Dim worker As New Thread(Sub() Serve(server, New Request(server, "GET", "/unload.aspx", "", "", "127.0.0.1"), catonet:=catonet))
        worker.Start()
        worker.Join()

        ' The unload runs after the page; the unloading domain tells CCatonet to drop its host.
        Dim host = GetType(CCatonet).GetField("m_server", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.True(SpinWait.SpinUntil(Function() host.GetValue(catonet) Is Nothing, 30000))
        Assert.Contains("served", Text(Serve(server, New Request(server, "GET", "/echo.aspx", "", "", "127.0.0.1"), catonet:=catonet)))
    End Sub

    <Fact>
    Public Sub ServerPortComesFromTheServer()
        ' A non-default port shows that SERVER_PORT comes from the Server object and not from a
        ' fixed value.
        Dim server As New Server(Site("port.aspx", "<%@ Page Language=""C#"" %>port=<%= Request.ServerVariables[""SERVER_PORT""] %>"), 8123)

        Assert.Contains("port=8123", Text(Serve(server, New Request(server, "GET", "/port.aspx", "", "", "127.0.0.1"))))
    End Sub

    <Fact>
    Public Sub ResponseHeadersReachTheServersResponse()
        ' Connection: close should clear KeepConnection, and CacheControl should land in its own
        ' property. The remaining headers should appear as plain entries in Headers.
        Dim server As New Server(Site("headers.aspx", "<%@ Page Language=""C#"" %><% Response.AppendHeader(""Connection"", ""close""); Response.CacheControl = ""no-cache""; " &
                                      "Response.AppendHeader(""Content-Language"", ""de""); Response.AppendHeader(""X-Test"", ""1""); %>"), 80)
        Dim response = Serve(server, New Request(server, "GET", "/headers.aspx", "", "", "127.0.0.1"))

        Assert.False(response.KeepConnection)
        Assert.Equal("no-cache", response.CacheControl)
        Assert.Contains(New KeyValuePair(Of String, String)("Content-Language", "de"), response.Headers)
        Assert.Contains(New KeyValuePair(Of String, String)("X-Test", "1"), response.Headers)
    End Sub
End Class
