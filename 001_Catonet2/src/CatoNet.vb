' Runs ASP.NET pages inside a COM web server whose Server, Request and Response objects come from
' Interop.WEBSvr2. CCatonet is the entry point: it creates a DotNETServer in a new ASP.NET
' application domain, rooted at the server's DefaultDirectory under virtual path "/", and hands
' each request to it. DotNETServer wraps the COM objects in a DotNetRequest and passes it to
' HttpRuntime.ProcessRequest. The runtime then reads request data through DotNetRequest's
' overrides and writes its output to the COM Response. When that domain unloads, DotNETServer
' tells CCatonet, which drops its host so the next request builds a new one.
Option Strict Off
Imports System.Web
Imports System.Web.HttpWorkerRequest
Imports System.Web.Hosting
Imports System.IO
Imports Interop.WEBSvr2

''' <summary>
''' Instances are created by ApplicationHost.CreateApplicationHost, so they live in the ASP.NET
''' domain and are reached from CCatonet through a remoting proxy.
''' </summary>
Public Class DotNETServer
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Win32 handles and results are declared as 32-bit Integer and passed straight to kernel32.
    ''' </summary>
    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function CreateEvent Lib "kernel32" Alias "CreateEventA" (ByVal lpEventAttributes As Integer, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Public Declare Function SetEvent Lib "kernel32" (ByVal hEvent As Integer) As Integer
    Public Declare Function ResetEvent Lib "kernel32" (ByVal hEvent As Integer) As Integer
    ''' <summary>
    ''' GetTickCount gives milliseconds since boot; the two readings in each Process method are
    ''' subtracted only to log elapsed time.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Integer

    ''' <summary>
    ''' Set False before every request and True by SignalFinishRequest; one field shared by all
    ''' requests on this instance.
    ''' </summary>
    Dim m_end As Boolean
    ''' <summary>
    ''' The delegate is held in a field so the exact instance added to DomainUnload stays referenced
    ''' for the object's lifetime.
    ''' </summary>
    Private _onAppDomainUnload As EventHandler = New EventHandler(AddressOf onAppDomainUnload)

    ''' <summary>
    ''' Assigned only in ProcessNetRequestEx, so onAppDomainUnload can notify a parent only after
    ''' that path has run at least once.
    ''' </summary>
    Dim m_parent As CCatonet

    ''' <summary>
    ''' This constructor runs inside the new application domain, so the handler fires when that
    ''' domain, not the caller's, unloads.
    ''' </summary>
    Public Sub New()
        AddHandler AppDomain.CurrentDomain.DomainUnload, _onAppDomainUnload
    End Sub

    ''' <summary>
    ''' The strings are supplied by the caller instead of being read from the COM Request.
    ''' lWaitEvent is never assigned, so 0 goes to InitClassEx, and the method returns as soon as
    ''' HttpRuntime.ProcessRequest returns, with no wait.
    ''' </summary>
    Public Sub ProcessNetRequestEx(ByVal HttpVars As String, ByVal RawVars As String, ByVal RemoteURL As String, ByVal QueryString As String, ByVal RemoteHost As String, ByVal TheParent As CCatonet, ByVal ServerObject As Object, ByVal RequestObject As Object, ByVal ResponseObject As Object)
        Dim mstart, mend As Integer
        mstart = GetTickCount
        m_parent = TheParent
        Dim lWaitEvent As Integer
        Dim SimpleHostRequest As DotNetRequest
        SimpleHostRequest = New DotNetRequest
        Try
            SimpleHostRequest.InitClassEx(HttpVars, RawVars, RemoteURL, QueryString, RemoteHost, Me, ServerObject, RequestObject, ResponseObject, lWaitEvent)
            If SimpleHostRequest.DebugOn Then SimpleHostRequest.TTrace("[New request for] " + RequestObject.RequestPage)
            m_end = False
            HttpRuntime.ProcessRequest(SimpleHostRequest)
        Catch ex As AppDomainUnloadedException
            Throw
        End Try
        mend = GetTickCount
        If SimpleHostRequest IsNot Nothing Then SimpleHostRequest.TTrace("====> Complete request finish in " & (mend - mstart) & " millisecs")
    End Sub

    ''' <summary>
    ''' A fresh unnamed, manual-reset, initially unsignaled event is made per request.
    ''' DotNetRequest.EndOfRequest sets it, which releases the wait below.
    ''' </summary>
    Public Sub ProcessNetRequest(ByVal ServerObject As Object, ByVal RequestObject As Object, ByVal ResponseObject As Object)
        Dim mstart, mend As Integer
        mstart = GetTickCount
        Dim SimpleHostRequest As DotNetRequest
        Dim lWaitEvent As Integer
        SimpleHostRequest = New DotNetRequest
        lWaitEvent = CreateEvent(0, 1, 0, 0)
        Try
            ResetEvent(lWaitEvent)
            SimpleHostRequest.InitClass(Me, ServerObject, RequestObject, ResponseObject, lWaitEvent)
            If SimpleHostRequest.DebugOn Then SimpleHostRequest.TTrace("[New request for] " + RequestObject.RequestPage)
            m_end = False
            ' ProcessRequest can return before the response is finished, which is why the wait
            ' follows it.
            HttpRuntime.ProcessRequest(SimpleHostRequest)
            ' -1 is INFINITE: this thread blocks until lWaitEvent is signaled. CloseHandle
            ' sits in Finally so it also runs when an exception leaves the Try.
            WaitForSingleObject(lWaitEvent, -1)
        Catch ex As AppDomainUnloadedException
            Throw
        Finally
            CloseHandle(lWaitEvent)
        End Try
        mend = GetTickCount
        If SimpleHostRequest IsNot Nothing Then SimpleHostRequest.TTrace("====> Complete request finish in " & (mend - mstart) & " millisecs")
    End Sub

    ''' <summary>
    ''' Returning Nothing gives the remoting object an infinite lease, so the proxy held by CCatonet
    ''' does not expire between requests.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' Lets CCatonet clear its cached host, so its next call calls CreateApplicationHost again
    ''' instead of using a proxy to an unloaded domain.
    ''' </summary>
    Public Sub onAppDomainUnload(ByVal sender As Object, ByVal e As EventArgs)
        If m_parent IsNot Nothing Then m_parent.ApplicationUnloaded()
    End Sub

    Public Sub SignalFinishRequest()
        m_end = True
    End Sub

End Class

''' <summary>
''' Adapts one COM request/response pair to the worker-request interface ASP.NET asks for headers,
''' paths and body, and pushes status, headers and content back into the COM Response.
''' </summary>
Public Class DotNetRequest
    Inherits System.Web.Hosting.SimpleWorkerRequest

    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer

    Public Declare Function CreateEvent Lib "kernel32" Alias "CreateEventA" (ByVal lpEventAttributes As Integer, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Public Declare Function SetEvent Lib "kernel32" (ByVal hEvent As Integer) As Integer
    Public Declare Function ResetEvent Lib "kernel32" (ByVal hEvent As Integer) As Integer
    Public Declare Function GetTickCount Lib "kernel32" () As Integer

    Private m_server As Interop.WEBSvr2.Server
    Private m_request As Interop.WEBSvr2.Request
    Private m_response As Interop.WEBSvr2.Response
    ''' <summary>
    ''' True only after InitClass; it decides whether TTrace also appends to the log file.
    ''' </summary>
    Private m_debugOn As Boolean

    Private m_parent As DotNETServer
    Private m_waitEvent As Integer

    ''' <summary>
    ''' The ALL_HTTP block of "HTTP_NAME:" lines separated by CR-LF, which GetSvrVar scans for
    ''' header values.
    ''' </summary>
    Private m_allVars As String
    Private m_allRawVars As String
    Private m_rawURL As String
    Private m_httpVerb As String
    Private m_requestedPage As String
    Private m_queryString As String
    Private m_remoteAddress As String

    Friend ReadOnly Property DebugOn() As Boolean
        Get
            Return m_debugOn
        End Get
    End Property

    ''' <summary>
    ''' The base gets an empty page, an empty query and no TextWriter; output reaches the client
    ''' only through the overridden Send methods.
    ''' </summary>
    Friend Sub New()
        MyBase.New(String.Empty, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Must run before the request goes to HttpRuntime. URL, query, remote host and header block
    ''' come from the arguments; only the verb and page come from the COM Request. Debug logging
    ''' stays off here.
    ''' </summary>
    Friend Sub InitClassEx(ByVal HttpVars As String, ByVal RawVars As String, ByVal RemoteURL As String, ByVal QueryString As String, ByVal RemoteHost As String, ByVal Parent As DotNETServer, ByVal Server As Object, ByVal Request As Object, ByVal Response As Object, ByVal WaitEvent As Integer)
        m_parent = Parent
        m_server = CType(Server, Interop.WEBSvr2.Server)
        m_request = CType(Request, Interop.WEBSvr2.Request)
        m_response = CType(Response, Interop.WEBSvr2.Response)
        m_waitEvent = WaitEvent
        m_debugOn = False
        Dim mstart, mend As Integer
        mstart = GetTickCount
        m_allVars = HttpVars
        m_allRawVars = RawVars
        m_rawURL = RemoteURL

        m_httpVerb = m_request.RequestType
        m_requestedPage = m_request.RequestPage
        m_queryString = QueryString
        m_remoteAddress = RemoteHost
        mend = GetTickCount
        TTrace("InitClassEx in " & (mend - mstart) & " ms")
    End Sub

    ''' <summary>
    ''' Must run before the request goes to HttpRuntime. Every value is read from the COM Request's
    ''' ServerVariables, and file logging is switched on.
    ''' </summary>
    Friend Sub InitClass(ByVal Parent As DotNETServer, ByVal Server As Object, ByVal Request As Object, ByVal Response As Object, ByVal WaitEvent As Integer)
        m_parent = Parent
        m_server = CType(Server, Interop.WEBSvr2.Server)
        m_request = CType(Request, Interop.WEBSvr2.Request)
        m_response = CType(Response, Interop.WEBSvr2.Response)
        m_waitEvent = WaitEvent
        m_debugOn = True
        Dim mstart, mend As Integer
        mstart = GetTickCount
        ' ALL_HTTP and ALL_RAW return an object whose Value holds the text; late binding under
        ' Option Strict Off resolves .Value at run time.
        m_allVars = m_request.ServerVariables("ALL_HTTP").Value
        m_allRawVars = m_request.ServerVariables("ALL_RAW").Value
        m_rawURL = m_request.ServerVariables("URL")
        m_httpVerb = m_request.RequestType
        m_requestedPage = m_request.RequestPage

        m_queryString = m_request.ServerVariables("QUERY_STRING")
        m_remoteAddress = m_request.ServerVariables("REMOTE_HOST")
        mend = GetTickCount
        TTrace("InitClass in " & (mend - mstart) & " ms")
    End Sub

    ''' <summary>
    ''' Reads one server variable directly from the COM Request. An object result is unwrapped
    ''' through its Value member, while a plain value is returned as is. Nothing, or any exception
    ''' during the lookup, yields "".
    ''' </summary>
    Private Function GetSvrVar_FromObject(ByVal VarName As String) As String
        Dim VarValue As Object
        Dim VT As Microsoft.VisualBasic.VariantType = VariantType.Error

        If VarName = "LOGON_USER" Then
            Return ""
        End If

        Try
            VarValue = m_request.ServerVariables(VarName)
            If VarType(VarValue) = vbObject Then
                If VarValue Is Nothing Then Return ""
                Return VarValue.Value(VT)
            Else
                Return VarValue
            End If
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Answers fixed names from constants or cached fields, matching them without regard to case.
    ''' Any other name is looked up as a header in m_allVars.
    ''' </summary>
    Private Function GetSvrVar(ByVal VarName As String) As String
        Dim S, Result As String
        Dim i, L As Integer

        Select Case UCase(VarName)
            Case "LOGON_USER"
                Return ""
            Case "SERVER_PROTOCOL"
                Return "HTTP/1.0"
            Case "SERVER_SOFTWARE"
                Return "ActiveServer"
            Case "URL"
                Return m_rawURL
            Case "REMOTE_ADDR"
                Return m_remoteAddress
            Case "REMOTE_HOST"
                Return m_remoteAddress
            Case "REMOTE_PORT"
                Return ""
            Case "REMOTE_USER"
                Return ""
            Case "REQUEST_METHOD"
                Return m_httpVerb
            Case "SERVER_NAME"
                Return "LOCALHOST"
            Case "SERVER_PORT"
                ' The COM server's listening port, the same value GetLocalPort returns.
                Return CStr(m_server.Port)
            Case "QUERY_STRING"
                Return m_queryString
            Case "PATH_INFO"
                Return GetSvrVar_FromObject("PATH_INFO")
            Case "LOCAL_ADDR"
                Return "127.0.0.1"
            Case "HTTPS"
                Return "off"
        End Select
        ' A name without the "HTTP_" prefix is upper-cased and prefixed. One that already has it
        ' keeps its case, which matters little because the search below ignores case.
        If Left(VarName, 5) <> "HTTP_" Then
            S = "HTTP_" & UCase(VarName) & ":"
        Else
            S = VarName & ":"
        End If
        L = Len(S)
        ' Dashes become underscores to match the ALL_HTTP naming: "HTTP_USER-AGENT:" turns into
        ' "HTTP_USER_AGENT:".
        For i = 1 To L
            If Mid(S, i, 1) = "-" Then Mid(S, i, 1) = "_"
        Next
        ' First case-insensitive match wins; no match, or an empty m_allVars, gives "".
        i = InStr(m_allVars, S, CompareMethod.Text)
        If i < 1 Then
            Return ""
        Else
            ' Skips the key plus one more character. With "HTTP_HOST:" found at position 1, Len(S)
            ' is 10, so the value starts at position 12. The cut at the first CR-LF follows; the
            ' last line, with no CR-LF, runs to the end.
            Result = Mid(m_allVars, i + Len(S) + 1)
            ' Return until CR-LF
            i = InStr(Result, vbCrLf, CompareMethod.Binary)
            If i > 0 Then Result = Left(Result, i - 1)
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Marks the server's response so its default processing is cancelled once ASP.NET has
    ''' finished writing, then signals the request's wait event and tells the parent.
    ''' </summary>
    Public Overrides Sub EndOfRequest()
        m_response.CancelDefaultProcessing = True
        ' Releases the WaitForSingleObject in ProcessNetRequest.
        SetEvent(m_waitEvent)
        m_parent.SignalFinishRequest()
    End Sub

    ''' <summary>
    ''' Intermediate flushes are ignored; WriteEx output accumulates in the COM Response until the
    ''' final flush.
    ''' </summary>
    Public Overrides Sub FlushResponse(ByVal finalFlush As Boolean)
        If finalFlush Then m_response.Flush()
    End Sub

    Public Overrides Function GetHttpVersion() As String
        Return "HTTP/1.0"
    End Function

    Public Overrides Function GetLocalAddress() As String
        Return "127.0.0.1"
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return m_server.Port
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return m_remoteAddress
    End Function

    Public Overrides Function GetRawUrl() As String
        Return m_rawURL
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return m_httpVerb
    End Function

    Public Overrides Function GetUriPath() As String
        Return m_requestedPage
    End Function

    ''' <summary>
    ''' Only the numeric code is forwarded; statusDescription is dropped.
    ''' </summary>
    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        m_response.Code = CType(statusCode, Short)
    End Sub

    Public Overrides Function GetRemotePort() As Integer
        Return 0
    End Function

    Public Overrides Function GetQueryString() As String
        Return m_queryString
    End Function

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        m_response.AddHeader(name, value)
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        Dim s As String
        Select Case index
            Case HttpWorkerRequest.HeaderContentType
                m_response.ContentType = value
            ' Only a value equal to "Close" (case-insensitive) changes the connection; any other
            ' value leaves it as it was.
            Case HttpWorkerRequest.HeaderConnection
                If StrComp(value, "Close", CompareMethod.Text) = 0 Then
                    m_response.KeepConnection = False
                End If
            ' Content-Length from ASP.NET is deliberately not forwarded.
            Case HttpWorkerRequest.HeaderContentLength

            Case HttpWorkerRequest.HeaderCacheControl
                m_response.CacheControl = value
            ' Any Location header also forces status 302, overriding what SendStatus set earlier.
            Case HttpWorkerRequest.HeaderLocation
                m_response.Code = 302
                m_response.AddHeader("Location", value)
            ' Remaining known headers get their standard name from the index and are added
            ' verbatim.
            Case Else
                s = HttpWorkerRequest.GetKnownResponseHeaderName(index)
                m_response.AddHeader(s, value)
        End Select
    End Sub

    ''' <summary>
    ''' Virtual-to-physical mapping is done by the COM server, not by ASP.NET.
    ''' </summary>
    Public Overrides Function MapPath(ByVal path As String) As String
        Return m_server.MapVirtualPath(path)
    End Function

    Public Overrides Sub CloseConnection()
        ' Make it NonPersistent to avoid Timeout
        m_response.KeepConnection = False
    End Sub

    Public Overrides Sub SendCalculatedContentLength(ByVal contentLength As Integer)
        ' N/A in ASP
    End Sub

    ''' <summary>
    ''' True tells the runtime that GetPreloadedEntityBody already holds the whole body.
    ''' </summary>
    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function ReadEntityBody(ByVal buffer() As Byte, ByVal size As Integer) As Integer
        buffer = m_request.BinaryRead(size)
    End Function

    ''' <summary>
    ''' Matches the "/" virtual directory that CCatonet passes to CreateApplicationHost.
    ''' </summary>
    Public Overrides Function GetAppPath() As String
        Return "/"
    End Function

    Public Overrides Function GetAppPathTranslated() As String
        Return MyBase.GetAppPathTranslated
    End Function

    Public Overrides Function GetBytesRead() As Long

        Return MyBase.GetBytesRead
    End Function

    Public Overrides Function GetFilePath() As String
        Return m_requestedPage
    End Function

    ''' <summary>
    ''' The known-header name is upper-cased and prefixed, e.g. "User-Agent" becomes
    ''' "HTTP_USER-AGENT", and GetSvrVar then swaps the dash for an underscore.
    ''' </summary>
    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return GetSvrVar("HTTP_" & HttpWorkerRequest.GetKnownRequestHeaderName(index).ToUpper)
    End Function

    Public Overrides Function GetPathInfo() As String

        Return MyBase.GetPathInfo
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        ' Always returns the entire body
        ' The body string is converted with ASCII encoding, so any character above 127 arrives
        ' as "?".
        Return Text.Encoding.ASCII.GetBytes(m_request.Body)

    End Function

    Public Overrides Function GetProtocol() As String

        Return MyBase.GetProtocol

    End Function

    Public Overrides Function GetQueryStringRawBytes() As Byte()

        Return MyBase.GetQueryStringRawBytes
    End Function

    Public Overrides Function GetRemoteName() As String

        Return MyBase.GetRemoteName
    End Function

    Public Overrides Function GetServerVariable(ByVal name As String) As String
        Return GetSvrVar(name)
    End Function

    Public Overrides Function IsSecure() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The physical file comes from the COM Request's DefaultResponseFile rather than from MapPath.
    ''' </summary>
    Public Overrides Function GetFilePathTranslated() As String
        Return m_request.DefaultResponseFile
    End Function

    Public Overrides Function GetRequestReason() As Integer
        Return MyBase.GetRequestReason
    End Function

    Public Overrides Function GetServerName() As String
        Return MyBase.GetServerName
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return MyBase.GetUnknownRequestHeader(name)
    End Function

    Public Overrides Function HeadersSent() As Boolean
        Return MyBase.HeadersSent
    End Function

    ''' <summary>
    ''' CInt throws OverflowException when offset or length exceeds the Integer range.
    ''' </summary>
    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        m_response.WriteFileEx(filename, CInt(offset), CInt(length))
    End Sub

    ''' <summary>
    ''' length bytes from data go straight into the COM Response.
    ''' </summary>
    Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
        'call ActiveServer buffering immediatly
        m_response.WriteEx(data, length)
    End Sub

    Public Overrides Function IsClientConnected() As Boolean

        Return MyBase.IsClientConnected
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()


        Return MyBase.GetUnknownRequestHeaders
    End Function

    Public Overrides Function GetUrlContextID() As Long
        Return MyBase.GetUrlContextID
    End Function

    ''' <summary>
    ''' Every message goes to Debug output; the file append happens only when m_debugOn is set.
    ''' </summary>
    Friend Sub TTrace(ByVal s As String)
        Debug.WriteLine(s)
        If m_debugOn Then
            Try
                Dim pt As TextWriter
                ' DefaultDirectory is joined to the file name without a separator, so the log
                ' lands inside that directory only if it ends in one. Any I/O error is swallowed
                ' so tracing cannot fail a request.
                pt = File.AppendText(m_server.DefaultDirectory & "websvr.net.log")
                pt.WriteLine(Now & "|" & vbTab & s)
                pt.Flush()
                pt.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class

''' <summary>
''' COM-facing entry object. It caches the DotNETServer proxy across calls and receives
''' ApplicationUnloaded from it.
''' </summary>
Public Class CCatonet
    Inherits MarshalByRefObject

    Private m_server As DotNETServer

    Public Function ExecuteASPNETCall(ByVal RequestVariables As String, ByRef ResponseOutput As String) As Boolean
    End Function

    ''' <summary>
    ''' Creates the host lazily on first use. Any exception drops the host and jumps back once:
    ''' tryCount 1 fails and retries, tryCount 2 fails and writes the error page. The error stops
    ''' there and is not rethrown.
    ''' </summary>
    Public Sub ProcessRequestEx(ByVal HttpVars As String, ByVal RawVars As String, ByVal RemoteURL As String, ByVal QueryString As String, ByVal RemoteHost As String, ByVal ServerObject As Object, ByVal RequestObject As Object, ByVal ResponseObject As Object)
        Dim tryCount As Integer = 0
StartTry:
        tryCount = tryCount + 1
        Try
            If m_server Is Nothing Then
                Dim DefaultDirectory As String
                DefaultDirectory = ServerObject.DefaultDirectory
                m_server = CType(ApplicationHost.CreateApplicationHost(GetType(DotNETServer), "/", DefaultDirectory), DotNETServer)
            End If
            m_server.ProcessNetRequestEx(HttpVars, RawVars, RemoteURL, QueryString, RemoteHost, Me, ServerObject, RequestObject, ResponseObject)
        Catch ex As Exception
            m_server = Nothing
            If tryCount < 2 Then GoTo StartTry
            WriteASPNETError(ResponseObject, ex)
            m_server = Nothing
        End Try

    End Sub

    Public Sub ProcessRequest(ByVal ServerObject As Object, ByVal RequestObject As Object, ByVal ResponseObject As Object)
        ExecuteASPNETCall1(ServerObject, RequestObject, ResponseObject)
    End Sub

    ''' <summary>
    ''' m_server is cleared after every successful call, so this path creates a new application host
    ''' for each request. A failure writes the error page without retrying.
    ''' </summary>
    Public Sub ExecuteASPNETCall1(ByVal Server As Object, ByVal Request As Object, ByVal Response As Object)
        Try
            If m_server Is Nothing Then
                Dim DefaultDirectory As String
                DefaultDirectory = Server.DefaultDirectory
                m_server = CType(ApplicationHost.CreateApplicationHost(GetType(DotNETServer), "/", DefaultDirectory), DotNETServer)
            End If
            m_server.ProcessNetRequest(Server, Request, Response)
            m_server = Nothing
        Catch ex As Exception
            m_server = Nothing
            WriteASPNETError(Response, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Message and stack trace are HTML-encoded before being written into the error page.
    ''' </summary>
    Private Sub WriteASPNETError(ByVal ResponseObject As Object, ByVal e As Exception)
        ResponseObject.Write("<html><body><H1>Error while executing .NET page</H1>")
        ResponseObject.Write("<p>Internal error <b>" & HttpUtility.HtmlEncode(e.Message) & "</b></p>")
        ResponseObject.Write("<p>Stack trace: " & HttpUtility.HtmlEncode(e.StackTrace) & "</p>")
        ResponseObject.Write("<hr>")
        ResponseObject.Write("</body></html>")
    End Sub

    Public Sub SetLicense(ByVal LicenseKey As String)
    End Sub

    ''' <summary>
    ''' Called across domains from DotNETServer.onAppDomainUnload; the next request rebuilds the
    ''' host.
    ''' </summary>
    Friend Sub ApplicationUnloaded()
        m_server = Nothing
    End Sub

    ''' <summary>
    ''' Infinite lease, so the COM side's reference to this object does not expire.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class
