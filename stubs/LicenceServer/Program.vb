' A stand-in for the maker's licence and update server, for running and testing the
' program on this machine. It refuses every licence key and stores nothing.
'
' Usage: LicenceServer.exe [port] [release folder]
'   port            default 8931
'   release folder  default: the "release" folder beside this project
'
'   /gkj/licence.php   GET ?mode=xml                 -> <today> only
'                      GET ?mode=xml&licence_key=... -> refusal (empty licence_key)
'                      POST (any mode)               -> refusal, nothing stored
'   /gkj/update.xml    built from release.txt in the release folder
'   /gkj/files/NAME    the file NAME from the release folder, 404 if absent

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Globalization
Imports System.Text.RegularExpressions

Module Program

    Dim ReleaseDir As String = ""

    Sub Main(args As String())
        Dim port As Integer = 8931
        If args.Length > 0 Then port = CInt(args(0))

        If args.Length > 1 Then
            ReleaseDir = Path.GetFullPath(args(1))
        Else
            ReleaseDir = FindReleaseDir()
        End If

        Dim prefix As String = "http://127.0.0.1:" & port & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()

        Console.WriteLine("listening on " & prefix)
        Console.Out.Flush()
        Console.Error.WriteLine("release folder: " & ReleaseDir)

        ' Requests are handled one at a time; the loop never ends, so the program runs until
        ' it is killed.
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Handle(ctx)
            Catch ex As Exception
                Console.Error.WriteLine("error: " & ex.Message)
                Try
                    Reply(ctx, 500, "text/plain; charset=utf-8", "error")
                Catch
                End Try
            End Try
        Loop
    End Sub

    ' The release folder beside the project: bin/Debug/net48/../../../release when run from
    ' the build output, else release or stubs/LicenceServer/release under the current folder.
    Function FindReleaseDir() As String
        Dim exeDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim candidates As String() = {
            Path.Combine(exeDir, "..", "..", "..", "release"),
            Path.Combine(exeDir, "release"),
            Path.Combine(Environment.CurrentDirectory, "release"),
            Path.Combine(Environment.CurrentDirectory, "stubs", "LicenceServer", "release")}
        For Each c As String In candidates
            If Directory.Exists(c) Then Return Path.GetFullPath(c)
        Next
        Return Path.GetFullPath(candidates(0))
    End Function

    Sub Handle(ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim urlPath As String = Uri.UnescapeDataString(req.Url.AbsolutePath)
        Console.Error.WriteLine(req.HttpMethod & " " & req.RawUrl)

        ' Any POST body is read and thrown away.
        If req.HasEntityBody Then
            Using r As New StreamReader(req.InputStream)
                r.ReadToEnd()
            End Using
        End If

        If urlPath = "/gkj/licence.php" Then
            Dim today As String = DateTime.Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
            Dim xml As String
            If req.HttpMethod = "POST" Then
                xml = "<data><result>refused</result><status>not_found</status></data>"
            ElseIf Array.IndexOf(req.QueryString.AllKeys, "licence_key") >= 0 Then
                ' Every key is unknown: empty licence_key, no pc_code, no kigen.
                xml = "<data><licence_key></licence_key><status>not_found</status><today>" & today & "</today></data>"
            Else
                xml = "<data><today>" & today & "</today></data>"
            End If
            ReplyXml(ctx, xml)

        ElseIf urlPath = "/gkj/update.xml" Then
            ReplyXml(ctx, UpdateXml())

        ElseIf urlPath.StartsWith("/gkj/files/") Then
            Dim name As String = urlPath.Substring("/gkj/files/".Length)
            Dim file As String = Path.Combine(ReleaseDir, name)
            ' Only plain file names directly inside the release folder.
            If name <> "" And name = Path.GetFileName(name) And name <> ".." And System.IO.File.Exists(file) Then
                Reply(ctx, 200, "application/octet-stream", System.IO.File.ReadAllBytes(file))
            Else
                Reply(ctx, 404, "text/plain; charset=utf-8", "not found")
            End If

        Else
            Reply(ctx, 404, "text/plain; charset=utf-8", "not found")
        End If
    End Sub

    ' release.txt: one name=value a line; # comments and blank lines are skipped. Each line
    ' becomes <name>value</name>; update_version and update_edition are always present.
    Function UpdateXml() As String
        Dim items As New List(Of KeyValuePair(Of String, String))
        Dim file As String = Path.Combine(ReleaseDir, "release.txt")
        If System.IO.File.Exists(file) Then
            For Each line As String In System.IO.File.ReadAllLines(file)
                line = line.Trim()
                If line = "" Or line.StartsWith("#") Or line.IndexOf("=") < 1 Then Continue For
                Dim key As String = line.Substring(0, line.IndexOf("=")).Trim()
                Dim value As String = line.Substring(line.IndexOf("=") + 1).Trim()
                If Not Regex.IsMatch(key, "^[A-Za-z_][A-Za-z0-9_.-]*$") Then Continue For
                items.Add(New KeyValuePair(Of String, String)(key, value))
            Next
        End If

        Dim sb As New StringBuilder("<data>")
        For Each need As String In {"update_version", "update_edition"}
            If Not items.Exists(Function(p) p.Key = need) Then
                items.Add(New KeyValuePair(Of String, String)(need, ""))
            End If
        Next
        For Each p In items
            sb.Append("<" & p.Key & ">" & System.Security.SecurityElement.Escape(p.Value) & "</" & p.Key & ">")
        Next
        sb.Append("</data>")
        Return sb.ToString()
    End Function

    Sub ReplyXml(ctx As HttpListenerContext, body As String)
        Reply(ctx, 200, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""UTF-8""?>" & body)
    End Sub

    Sub Reply(ctx As HttpListenerContext, status As Integer, contentType As String, body As String)
        Reply(ctx, status, contentType, New UTF8Encoding(False).GetBytes(body))
    End Sub

    Sub Reply(ctx As HttpListenerContext, status As Integer, contentType As String, data As Byte())
        Dim res As HttpListenerResponse = ctx.Response
        res.StatusCode = status
        res.ContentType = contentType
        res.ContentLength64 = data.Length
        res.OutputStream.Write(data, 0, data.Length)
        res.Close()
    End Sub

End Module
