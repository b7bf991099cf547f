' Stand-in for the two web services GalviRio talks to, on one loopback HTTP port:
' - the logging web service (service.asmx; proxy GalvirioWeb.galvirio): any POST is taken as its
'   SOAP call GalviRioLog2(key, time, ComputerID, LibraryName, command, data). Each call is
'   appended to the log file as one tab-separated line (received time, then the six values, line
'   breaks in them written as \r and \n) and answered with the result "OK".
' - the update server FrmUpdateGet reads: a GET serves the update folder, a sub-folder as the
'   IIS-style directory listing FrmUpdateGet parses ("[To Parent Directory]", then one
'   "date time size <A HREF=...>name</A><br>" line per entry, "<dir>" as size for folders, inside
'   <pre>), a file as its bytes. Put the files in a sub-folder named with the unit's ComputerID.
' Usage: mono WebStandIn.exe <port> <update folder> <log file>
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module WebStandIn
    Private Root As String
    Private LogFile As String
    Private ReadOnly LogLock As New Object

    Sub Main(ByVal args() As String)
        If args.Length < 3 Then
            Console.Error.WriteLine("Usage: mono WebStandIn.exe <port> <update folder> <log file>")
            Environment.Exit(2)
        End If
        Root = Path.GetFullPath(args(1))
        LogFile = Path.GetFullPath(args(2))
        Directory.CreateDirectory(Root)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("WebStandIn listening on http://127.0.0.1:" & args(0) & "/, updates from " & Root & ", log calls to " & LogFile)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(AddressOf Handle, ctx)
        Loop
    End Sub

    Private Sub Handle(ByVal state As Object)
        Dim ctx As HttpListenerContext = CType(state, HttpListenerContext)
        Try
            If ctx.Request.HttpMethod = "POST" Then
                Soap(ctx)
            Else
                Update(ctx)
            End If
        Catch ex As Exception
            Console.Error.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & ": " & ex.Message)
            Try
                ctx.Response.StatusCode = 500
            Catch
            End Try
        Finally
            ctx.Response.Close()
        End Try
    End Sub

    ''' <summary>Records a GalviRioLog2 call and answers it.</summary>
    Private Sub Soap(ByVal ctx As HttpListenerContext)
        Dim doc As New XmlDocument()
        doc.Load(ctx.Request.InputStream)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("t", "http://tempuri.org/")
        Dim op As XmlNode = doc.SelectSingleNode("//t:GalviRioLog2", ns)
        If op Is Nothing Then
            ctx.Response.StatusCode = 400
            Console.WriteLine("POST without GalviRioLog2 refused")
            Return
        End If
        Dim line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        For Each name As String In {"key", "time", "ComputerID", "LibraryName", "command", "data"}
            Dim n As XmlNode = op.SelectSingleNode("t:" & name, ns)
            Dim v As String = If(n Is Nothing, "", n.InnerText)
            line &= vbTab & v.Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(vbTab, "\t")
        Next
        SyncLock LogLock
            File.AppendAllText(LogFile, line & vbLf)
        End SyncLock
        Console.WriteLine("GalviRioLog2 " & line)
        Dim reply As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
            "<soap:Body><GalviRioLog2Response xmlns=""http://tempuri.org/""><GalviRioLog2Result>OK</GalviRioLog2Result></GalviRioLog2Response></soap:Body></soap:Envelope>"
        Send(ctx, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(reply))
    End Sub

    ''' <summary>Serves a folder as its listing, a file as its bytes.</summary>
    Private Sub Update(ByVal ctx As HttpListenerContext)
        Dim rel As String = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath).Trim("/"c)
        Dim local As String = Path.Combine(Root, rel)
        If Directory.Exists(local) Then
            Send(ctx, "text/html", Encoding.ASCII.GetBytes(Listing(local, rel)))
            Console.WriteLine("GET /" & rel & " (listing)")
        ElseIf File.Exists(local) Then
            Send(ctx, "application/octet-stream", File.ReadAllBytes(local))
            Console.WriteLine("GET /" & rel)
        Else
            ctx.Response.StatusCode = 404
            Console.WriteLine("GET /" & rel & " not found")
        End If
    End Sub

    ''' <summary>
    ''' The listing as IIS writes it: each entry is a right-aligned date (11) and time (9), then the
    ''' size, or "&lt;dir&gt;" for a folder, right-aligned in 13, then the link.
    ''' </summary>
    Private Function Listing(ByVal local As String, ByVal rel As String) As String
        Dim here As String = If(rel = "", "/", "/" & rel & "/")
        Dim parent As String = If(rel = "", "/", "/" & Path.GetDirectoryName(rel).Replace("\"c, "/"c) & "/").Replace("//", "/")
        Dim sb As New StringBuilder()
        sb.Append("<html><head><title>127.0.0.1 - " & here & "</title></head><body><H1>127.0.0.1 - " & here & "</H1><hr>" & vbCrLf & vbCrLf)
        sb.Append("<pre><A HREF=""" & parent & """>[To Parent Directory]</A><br><br>")
        Dim entries As New List(Of FileSystemInfo)
        entries.AddRange(New DirectoryInfo(local).GetDirectories())
        entries.AddRange(New DirectoryInfo(local).GetFiles())
        For Each e As FileSystemInfo In entries
            Dim t As DateTime = e.LastWriteTime
            Dim size As String = If(TypeOf e Is FileInfo, CType(e, FileInfo).Length.ToString(CultureInfo.InvariantCulture), "<dir>")
            Dim href As String = here & Uri.EscapeDataString(e.Name) & If(TypeOf e Is FileInfo, "", "/")
            sb.Append(String.Format(CultureInfo.InvariantCulture, "{0,11}{1,9}{2,13} <A HREF=""{3}"">{4}</A><br>",
                t.ToString("M/d/yyyy", CultureInfo.InvariantCulture), t.ToString("h:mm tt", CultureInfo.InvariantCulture),
                size, href, e.Name).Replace("<dir>", "&lt;dir&gt;"))
        Next
        sb.Append("</pre><hr></body></html>")
        Return sb.ToString()
    End Function

    Private Sub Send(ByVal ctx As HttpListenerContext, ByVal type As String, ByVal body() As Byte)
        ctx.Response.ContentType = type
        ctx.Response.ContentLength64 = body.Length
        ctx.Response.OutputStream.Write(body, 0, body.Length)
    End Sub
End Module
