' Host of the update web service stand-in. Debian's xsp4 does not start on this Mono (its TLS
' types are gone from Mono.Security), so this small server listens on 127.0.0.1 and hands each
' request to ASP.NET (Mono's System.Web), which runs MobileSalesWebUpdateService.asmx from the web
' root: the folder above bin/. Usage: mono bin/MobileSalesWebUpdateService.exe PORT
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Public Module modHost

    Public Sub Main(ByVal astrArgs() As String)
        Dim strRoot As String = Path.GetDirectoryName(Path.GetDirectoryName(GetType(modHost).Assembly.Location))
        Dim ahHost As clsAspNetHost = CType(ApplicationHost.CreateApplicationHost(GetType(clsAspNetHost), "/", strRoot), clsAspNetHost)
        Dim hlListener As New HttpListener()
        hlListener.Prefixes.Add("http://127.0.0.1:" & astrArgs(0) & "/")
        hlListener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & astrArgs(0) & "/")
        Do
            Dim hlcContext As HttpListenerContext = hlListener.GetContext()
            Using msBody As New MemoryStream()
                hlcContext.Request.InputStream.CopyTo(msBody)
                Dim lstHeaders As New List(Of String)
                For Each strName As String In hlcContext.Request.Headers.AllKeys
                    lstHeaders.Add(strName & ":" & hlcContext.Request.Headers(strName))
                Next
                Dim rsResponse As clsResponse = ahHost.Process(hlcContext.Request.HttpMethod, hlcContext.Request.Url.AbsolutePath.TrimStart("/"c),
                    hlcContext.Request.Url.Query.TrimStart("?"c), lstHeaders.ToArray(), msBody.ToArray())
                hlcContext.Response.StatusCode = rsResponse.Status
                For Each strHeader As String In rsResponse.Headers
                    Dim astrParts() As String = strHeader.Split(New Char() {":"c}, 2)
                    ' Content-Length from ASP.NET is left out, and the listener frames the body
                    ' written below itself.
                    If String.Compare(astrParts(0), "Content-Length", True) <> 0 Then hlcContext.Response.Headers.Set(astrParts(0), astrParts(1).Trim())
                Next
                hlcContext.Response.OutputStream.Write(rsResponse.Body, 0, rsResponse.Body.Length)
                hlcContext.Response.Close()
            End Using
        Loop
    End Sub

End Module

<Serializable()>
Public Class clsResponse
    Public Status As Integer = 200
    Public Headers As New List(Of String)
    Public Body() As Byte
End Class

' Lives in ASP.NET's application domain.
Public Class clsAspNetHost
    Inherits MarshalByRefObject

    Public Function Process(ByVal strVerb As String, ByVal strPage As String, ByVal strQuery As String, ByVal astrHeaders() As String, ByVal abBody() As Byte) As clsResponse
        Dim wrRequest As New clsWorkerRequest(strVerb, strPage, strQuery, astrHeaders, abBody)
        HttpRuntime.ProcessRequest(wrRequest)
        ' ProcessRequest can return before the page is done; waiting for EndOfRequest's signal
        ' makes Output complete before it is copied.
        wrRequest.Finished.WaitOne()
        wrRequest.Response.Body = wrRequest.Output.ToArray()
        Return wrRequest.Response
    End Function

    ''' <summary>
    ''' Returning Nothing gives this cross-domain object an unlimited lease, so it outlives idle
    ''' gaps between requests.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class

Friend Class clsWorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly m_strVerb As String
    Private ReadOnly m_astrHeaders() As String
    Private ReadOnly m_abBody() As Byte
    Public ReadOnly Response As New clsResponse
    Public ReadOnly Output As New MemoryStream
    Public ReadOnly Finished As New ManualResetEvent(False)

    Public Sub New(ByVal strVerb As String, ByVal strPage As String, ByVal strQuery As String, ByVal astrHeaders() As String, ByVal abBody() As Byte)
        MyBase.New(strPage, strQuery, TextWriter.Null)
        m_strVerb = strVerb
        m_astrHeaders = astrHeaders
        m_abBody = abBody
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return m_strVerb
    End Function

    ''' <summary>
    ''' Known headers are found by name in the same list as unknown ones, ignoring case.
    ''' </summary>
    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return GetUnknownRequestHeader(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        For Each strHeader As String In m_astrHeaders
            Dim astrParts() As String = strHeader.Split(New Char() {":"c}, 2)
            If String.Compare(astrParts(0), name, True) = 0 Then Return astrParts(1).Trim()
        Next
        Return Nothing
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return m_abBody
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The description is dropped; only the code reaches the listener.
    ''' </summary>
    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Response.Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        Response.Headers.Add(GetKnownResponseHeaderName(index) & ":" & value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Response.Headers.Add(name & ":" & value)
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub EndOfRequest()
        Finished.Set()
    End Sub

End Class
