' Stand-in for the Gutenberg web server (www.gutenberg.org), which can't be reached from here.
' Serves the files under data/ over HTTP on 127.0.0.1, by path, whether a request names the
' path (GET /dirs/...) or, as an HTTP proxy is asked, the whole address
' (GET http://www.gutenberg.org/dirs/...). A request for X.zip that has no file is answered with
' a zip built from data/X (e.g. feeds/catalog.rdf.zip from feeds/catalog.rdf) or data/X.txt.
'
' Usage: mono GutenbergServer.exe [port] [data folder]     (port 8642, data/ beside the exe)

Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program

    Private DataRoot As String

    Sub Main(ByVal args() As String)
        Dim port As Integer = 8642
        If args.Length > 0 Then port = CInt(args(0))
        DataRoot = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        If args.Length > 1 Then DataRoot = args(1)
        DataRoot = Path.GetFullPath(DataRoot)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Gutenberg stand-in serving " & DataRoot & " on http://127.0.0.1:" & port & "/")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(AddressOf Serve, client)
        Loop
    End Sub

    Private Sub Serve(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim requestLine As String = ReadLine(stream)
                If requestLine Is Nothing Then Exit Sub
                ' Headers are read and ignored.
                Do
                    Dim h As String = ReadLine(stream)
                    If h Is Nothing OrElse h = "" Then Exit Do
                Loop
                Dim parts() As String = requestLine.Split(" "c)
                If parts.Length < 2 Then
                    Respond(stream, 400, "Bad Request", "text/plain", Encoding.ASCII.GetBytes("Bad Request"), True)
                    Exit Sub
                End If
                Dim method As String = parts(0).ToUpperInvariant()
                Dim target As String = parts(1)
                If method <> "GET" AndAlso method <> "HEAD" Then
                    Respond(stream, 405, "Method Not Allowed", "text/plain", Encoding.ASCII.GetBytes("Method Not Allowed"), True)
                    Exit Sub
                End If
                ' Proxy form: keep only the path of the absolute address.
                If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
                    target = New Uri(target).AbsolutePath
                End If
                Dim q As Integer = target.IndexOf("?"c)
                If q >= 0 Then target = target.Substring(0, q)
                Dim relPath As String = Uri.UnescapeDataString(target).TrimStart("/"c)
                Dim body() As Byte = Lookup(relPath)
                If body Is Nothing Then
                    Console.WriteLine("404 " & requestLine)
                    Respond(stream, 404, "Not Found", "text/plain", Encoding.ASCII.GetBytes("Not Found"), method = "GET")
                Else
                    Console.WriteLine("200 " & requestLine)
                    Respond(stream, 200, "OK", ContentType(relPath), body, method = "GET")
                End If
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
            End Try
        End Using
    End Sub

    ' The bytes for a path under the data folder, or Nothing when there are none.
    Private Function Lookup(ByVal relPath As String) As Byte()
        Dim full As String = Path.GetFullPath(Path.Combine(DataRoot, relPath))
        If Not full.StartsWith(DataRoot & Path.DirectorySeparatorChar) Then Return Nothing
        If File.Exists(full) Then Return File.ReadAllBytes(full)
        If full.EndsWith(".zip", StringComparison.OrdinalIgnoreCase) Then
            Dim source As String = full.Substring(0, full.Length - 4)
            If File.Exists(source) Then Return ZipOf(source)
            If File.Exists(source & ".txt") Then Return ZipOf(source & ".txt")
        End If
        Return Nothing
    End Function

    Private Function ZipOf(ByVal file As String) As Byte()
        Using ms As New MemoryStream()
            Using zip As New ZipArchive(ms, ZipArchiveMode.Create, True)
                Dim entry As ZipArchiveEntry = zip.CreateEntry(Path.GetFileName(file))
                entry.LastWriteTime = IO.File.GetLastWriteTime(file)
                Using es As Stream = entry.Open()
                    Dim data() As Byte = IO.File.ReadAllBytes(file)
                    es.Write(data, 0, data.Length)
                End Using
            End Using
            Return ms.ToArray()
        End Using
    End Function

    Private Function ContentType(ByVal relPath As String) As String
        Select Case Path.GetExtension(relPath).ToLowerInvariant()
            Case ".txt"
                Return "text/plain; charset=us-ascii"
            Case ".zip"
                Return "application/zip"
            Case ".htm", ".html"
                Return "text/html"
            Case ".rdf"
                Return "application/rdf+xml"
            Case Else
                Return "application/octet-stream"
        End Select
    End Function

    Private Sub Respond(ByVal stream As Stream, ByVal code As Integer, ByVal reason As String, ByVal type As String, ByVal body() As Byte, ByVal sendBody As Boolean)
        Dim head As String = "HTTP/1.1 " & code & " " & reason & vbCrLf &
            "Content-Type: " & type & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf
        Dim h() As Byte = Encoding.ASCII.GetBytes(head)
        stream.Write(h, 0, h.Length)
        If sendBody Then stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

    ' One header line (without its line end) read byte by byte, or Nothing at the end of the stream.
    Private Function ReadLine(ByVal stream As Stream) As String
        Dim sb As New StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b = -1 Then Return If(sb.Length = 0, Nothing, sb.ToString())
            If b = 10 Then Return sb.ToString().TrimEnd(ChrW(13))
            sb.Append(ChrW(b))
        Loop
    End Function

End Module
