'
' Web server for the stand-in of the vendor's RENBEDOR web service (stubs/Service).
' Debian's xsp4 (4.2) no longer starts on Mono 6.8, whose Mono.Security lacks the TLS types
' xsp4.exe binds to; this hosts the same ASP.NET application (web.config, .asmx, bin/) through
' System.Web.Hosting and an HttpListener on 127.0.0.1.
'   mono bin/QuadeRexServiceHost.exe <Anwendungsordner> <Port>
'
Module modHost

    Sub Main(ByVal args() As String)
        Dim strRoot As String = Path.GetFullPath(args(0))
        Dim objHost As Host = CType(Hosting.ApplicationHost.CreateApplicationHost(GetType(Host), "/", strRoot), Host)
        objHost.Starten("http://127.0.0.1:" & args(1) & "/")
    End Sub

End Module

' Läuft in der AppDomain der ASP.NET-Anwendung und reicht jede Anfrage an HttpRuntime
Public Class Host
    Inherits MarshalByRefObject

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Public Sub Starten(ByVal strPrefix As String)
        Dim objListener As New HttpListener
        objListener.Prefixes.Add(strPrefix)
        objListener.Start()
        Console.WriteLine("Listening on " & strPrefix)
        Do
            Dim objContext As HttpListenerContext = objListener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(AddressOf Bearbeiten, objContext)
        Loop
    End Sub

    Private Sub Bearbeiten(ByVal objZustand As Object)
        Dim objContext As HttpListenerContext = objZustand
        Try
            Dim objAnfrage As New ListenerWorkerRequest(objContext)
            HttpRuntime.ProcessRequest(objAnfrage)
            objAnfrage.Warten()
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            objContext.Response.StatusCode = 500
            objContext.Response.Close()
        End Try
    End Sub

End Class

' Anfrage und Antwort zwischen HttpListener und ASP.NET; die Antwort wird gesammelt und am Ende gesendet
Public Class ListenerWorkerRequest
    Inherits Hosting.SimpleWorkerRequest

    Private ReadOnly objContext As HttpListenerContext
    Private ReadOnly objAntwort As New MemoryStream
    Private ReadOnly objFertig As New Threading.ManualResetEvent(False)

    Public Sub New(ByVal objContext As HttpListenerContext)
        MyBase.New(objContext.Request.Url.AbsolutePath.TrimStart("/"c), objContext.Request.Url.Query.TrimStart("?"c), TextWriter.Null)
        Me.objContext = objContext
    End Sub

    Public Sub Warten()
        objFertig.WaitOne()
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return objContext.Request.HttpMethod
    End Function

    Public Overrides Function GetHttpVersion() As String
        Return "HTTP/" & objContext.Request.ProtocolVersion.ToString()
    End Function

    Public Overrides Function GetServerName() As String
        Return objContext.Request.Url.Host
    End Function

    Public Overrides Function GetLocalAddress() As String
        Return objContext.Request.LocalEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return objContext.Request.LocalEndPoint.Port
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return objContext.Request.RemoteEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetRemotePort() As Integer
        Return objContext.Request.RemoteEndPoint.Port
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return objContext.Request.Headers(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return objContext.Request.Headers(name)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim lstHeader As New List(Of String())
        For Each strName As String In objContext.Request.Headers.AllKeys
            If GetKnownRequestHeaderIndex(strName) < 0 Then lstHeader.Add({strName, objContext.Request.Headers(strName)})
        Next
        Return lstHeader.ToArray()
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return False
    End Function

    Public Overrides Function ReadEntityBody(ByVal buffer() As Byte, ByVal size As Integer) As Integer
        Return objContext.Request.InputStream.Read(buffer, 0, size)
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        objContext.Response.StatusCode = statusCode
        objContext.Response.StatusDescription = statusDescription
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        Select Case index
            Case HeaderContentLength, HeaderTransferEncoding, HeaderConnection, HeaderKeepAlive, HeaderDate, HeaderServer
                ' setzt HttpListener selbst
            Case HeaderContentType
                objContext.Response.ContentType = value
            Case Else
                objContext.Response.AddHeader(GetKnownResponseHeaderName(index), value)
        End Select
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        objContext.Response.AddHeader(name, value)
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
        objAntwort.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        Using objDatei As FileStream = File.OpenRead(filename)
            objDatei.Seek(offset, SeekOrigin.Begin)
            Dim bytDaten(CInt(length) - 1) As Byte
            objDatei.Read(bytDaten, 0, bytDaten.Length)
            objAntwort.Write(bytDaten, 0, bytDaten.Length)
        End Using
    End Sub

    ''' <summary>
    ''' HttpWorkerRequest expects this overload to add the contents of the file behind the handle to
    ''' the response. Here it always throws NotSupportedException, so only the file-name overload
    ''' can serve files.
    ''' </summary>
    Public Overrides Sub SendResponseFromFile(ByVal handle As IntPtr, ByVal offset As Long, ByVal length As Long)
        Throw New NotSupportedException()
    End Sub

    ''' <summary>
    ''' HttpWorkerRequest expects FlushResponse to send pending output to the client. Here it sends
    ''' nothing, so even a Response.Flush leaves everything in objAntwort until EndOfRequest writes
    ''' it with its total Content-Length.
    ''' </summary>
    Public Overrides Sub FlushResponse(ByVal finalFlush As Boolean)
    End Sub

    Public Overrides Sub EndOfRequest()
        Try
            objContext.Response.ContentLength64 = objAntwort.Length
            objAntwort.WriteTo(objContext.Response.OutputStream)
            objContext.Response.Close()
        Finally
            objFertig.Set()
        End Try
    End Sub

End Class
