' Stand-in web server. Debian's xsp4 fails to start under Mono 6.8, so this small host serves a
' site folder on 127.0.0.1 through System.Web.Hosting: HttpListener takes each request in this
' process, and the site's own application domain runs it through ASP.NET.
' Usage: mono WebServer.exe SITE_FOLDER PORT
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Public Module WebServer

    Public Sub Main(ByVal args() As String)
        Dim host As SiteHost = CType(ApplicationHost.CreateApplicationHost(GetType(SiteHost), "/", Path.GetFullPath(args(0))), SiteHost)
        Dim listener As New HttpListener()
        ' Unlike a general web server, this host answers only on the loopback address, at the port
        ' given as the second argument.
        listener.Prefixes.Add("http://127.0.0.1:" + args(1) + "/")
        listener.Start()
        Console.WriteLine("Serving " + args(0) + " on http://127.0.0.1:" + args(1) + "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Serve(host, context))
        Loop
    End Sub

    Private Sub Serve(ByVal host As SiteHost, ByVal context As HttpListenerContext)
        Dim exchange As New Exchange With {
            .Verb = context.Request.HttpMethod,
            .Path = context.Request.Url.AbsolutePath,
            .Query = context.Request.Url.Query.TrimStart("?"c)}
        For Each name As String In context.Request.Headers.AllKeys
            exchange.RequestHeaders.Add({name, context.Request.Headers(name)})
        Next
        Using body As New MemoryStream()
            context.Request.InputStream.CopyTo(body)
            exchange.RequestBody = body.ToArray()
        End Using

        exchange = host.Process(exchange)

        Dim response As HttpListenerResponse = context.Response
        response.StatusCode = exchange.Status
        For Each header As String() In exchange.ResponseHeaders
            ' ASP.NET's Content-Length is dropped here because the length is set from the fully
            ' buffered body just below.
            If header(0) <> "Content-Length" Then response.AppendHeader(header(0), header(1))
        Next
        response.ContentLength64 = exchange.ResponseBody.Length
        response.OutputStream.Write(exchange.ResponseBody, 0, exchange.ResponseBody.Length)
        response.Close()
    End Sub

End Module

''' <summary>One request and, once processed, its response: handed between the two domains.</summary>
<Serializable>
Public Class Exchange
    Public Verb As String
    Public Path As String
    Public Query As String
    Public RequestHeaders As New List(Of String())
    Public RequestBody As Byte()
    Public Status As Integer = 200
    Public ResponseHeaders As New List(Of String())
    Public ResponseBody As Byte()
End Class

''' <summary>Lives in the site's application domain and runs each request through ASP.NET.</summary>
Public Class SiteHost
    Inherits MarshalByRefObject

    Public Function Process(ByVal exchange As Exchange) As Exchange
        Dim request As New ExchangeWorkerRequest(exchange)
        HttpRuntime.ProcessRequest(request)
        ' The response is held back until EndOfRequest fires and is then sent whole, so nothing is
        ' streamed to the client while the page runs.
        request.Finished.WaitOne()
        exchange.ResponseBody = request.Output.ToArray()
        Return exchange
    End Function

    ''' <summary>The host lives as long as the server.</summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class

Public Class ExchangeWorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly _exchange As Exchange
    Private ReadOnly _knownHeaders(RequestHeaderMaximum - 1) As String
    Private ReadOnly _unknownHeaders As New List(Of String())
    Public ReadOnly Output As New MemoryStream()
    Public ReadOnly Finished As New ManualResetEvent(False)

    Public Sub New(ByVal exchange As Exchange)
        MyBase.New(exchange.Path.TrimStart("/"c), exchange.Query, TextWriter.Null)
        _exchange = exchange
        For Each header As String() In exchange.RequestHeaders
            Dim index As Integer = GetKnownRequestHeaderIndex(header(0))
            If index >= 0 Then _knownHeaders(index) = header(1) Else _unknownHeaders.Add(header)
        Next
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return _exchange.Verb
    End Function

    Public Overrides Function GetUriPath() As String
        Return _exchange.Path
    End Function

    Public Overrides Function GetFilePath() As String
        Return _exchange.Path
    End Function

    Public Overrides Function GetPathInfo() As String
        ' Path info is always empty, so for "/edit.aspx/extra" the whole path becomes the file
        ' path instead of being split.
        Return ""
    End Function

    Public Overrides Function GetRawUrl() As String
        Return If(_exchange.Query = "", _exchange.Path, _exchange.Path + "?" + _exchange.Query)
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return _knownHeaders(index)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Return _unknownHeaders.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return _exchange.RequestBody
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        ' The description ASP.NET supplies is dropped; only the numeric code reaches HttpListener.
        _exchange.Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        _exchange.ResponseHeaders.Add({GetKnownResponseHeaderName(index), value})
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        _exchange.ResponseHeaders.Add({name, value})
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub EndOfRequest()
        Finished.Set()
    End Sub

End Class
