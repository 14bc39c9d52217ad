Imports System.Diagnostics
Imports System.Net

''' <summary>
''' Starts and stops the Debian peers the mail tests talk to, each on 127.0.0.1 and a free port:
''' the aiosmtpd SMTP sink, and nginx in front of mono-fastcgi-server4 as the ASP.NET host.
''' </summary>
Module Peers

    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused loopback port. The listener is stopped
    ''' before the port is returned, so the port is free only at that moment, and another process
    ''' could take it before the peer binds it.
    ''' </summary>
    Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' Output and error are redirected and read asynchronously, which drains both pipes so the
    ''' child never blocks writing to a full one.
    ''' </summary>
    Function StartAndWait(file As String, args As String, port As Integer) As Process
        Dim p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        ' The port is polled every 200 ms by opening a TCP connection. The first connection that
        ' succeeds returns the process, and Using closes that probe connection.
        Dim until = Now.AddSeconds(30)
        Do
            Try
                Using c As New Sockets.TcpClient("127.0.0.1", port)
                    Return p
                End Using
            Catch ex As Sockets.SocketException
                ' It gives up when the peer has exited or 30 s have passed. The peer is stopped
                ' before the exception, so a failed start leaves no process running.
                If p.HasExited OrElse Now > until Then
                    StopPeer(p)
                    Throw New Exception(file & " did not listen on port " & port)
                End If
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Function

    ''' <summary>
    ''' SIGTERM is sent through the kill command first, waiting up to 5 s for kill itself. The peer
    ''' then gets 10 s to exit before Kill forces it to end.
    ''' </summary>
    Sub StopPeer(p As Process)
        If Not p.HasExited Then Process.Start("kill", "-TERM " & p.Id).WaitForExit(5000)
        If Not p.WaitForExit(10000) Then p.Kill()
    End Sub

    ''' <summary>
    ''' The GUID in the name keeps the directories of separate peers and runs apart.
    ''' </summary>
    Function TempDir() As String
        TempDir = Path.Combine(Path.GetTempPath, "pelvirio-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(TempDir)
    End Function

End Module

''' <summary>aiosmtpd (Debian python3-aiosmtpd) storing each mail it gets in a maildir.</summary>
Class SmtpSink
    Implements IDisposable
    ''' <summary>
    ''' Field initializers run in declaration order. Port and Dir must therefore stand before Proc,
    ''' whose initializer passes both to aiosmtpd; moved below it, they would still be 0 and Nothing
    ''' there.
    ''' </summary>
    Public ReadOnly Port As Integer = FreePort()
    ReadOnly Dir As String = TempDir()
    ''' <summary>
    ''' The Mailbox handler writes each message into the maildir at Dir/mail, whose "new" folder
    ''' Mails reads.
    ''' </summary>
    ReadOnly Proc As Process = StartAndWait("/usr/bin/python3", String.Format("-m aiosmtpd -n -l 127.0.0.1:{0} -c aiosmtpd.handlers.Mailbox {1}/mail", Port, Dir), Port)

    ''' <summary>Waits up to 20 s for count mails and returns them as text.</summary>
    Function Mails(count As Integer) As String()
        ' After 20 s it returns whatever files exist, even fewer than count, so callers check the
        ' number themselves (Single or Length). The "new" folder may not exist before the first
        ' mail.
        Dim until = Now.AddSeconds(20)
        Dim files As String() = {}
        Do
            If Directory.Exists(Path.Combine(Dir, "mail", "new")) Then files = Directory.GetFiles(Path.Combine(Dir, "mail", "new"))
            If files.Length >= count OrElse Now > until Then Return files.Select(Function(f) File.ReadAllText(f)).ToArray
            Threading.Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>
    ''' The peer is stopped before its directory is deleted.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        StopPeer(Proc)
        Directory.Delete(Dir, True)
    End Sub
End Class

''' <summary>The pages in tests/web under mono-fastcgi-server4 behind nginx, mailing to the sink.</summary>
Class WebSite
    Implements IDisposable
    Public ReadOnly Port As Integer = FreePort()
    ReadOnly Dir As String = TempDir()
    ReadOnly FastCgi As Process
    ReadOnly Nginx As Process

    ''' <summary>
    ''' The pages go into root and the test assembly's DLLs into root/bin, where ASP.NET loads them.
    ''' Single throws unless web.config has exactly one network element, whose port is then pointed
    ''' at the sink.
    ''' </summary>
    Sub New(smtpPort As Integer)
        Dim root = Path.Combine(Dir, "web")
        Directory.CreateDirectory(Path.Combine(root, "bin"))
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        For Each f In Directory.GetFiles(Path.Combine(here, "web"))
            File.Copy(f, Path.Combine(root, Path.GetFileName(f)))
        Next
        For Each f In Directory.GetFiles(here, "*.dll")
            File.Copy(f, Path.Combine(root, "bin", Path.GetFileName(f)))
        Next
        Dim config = Xml.Linq.XDocument.Load(Path.Combine(root, "web.config"))
        config.Descendants("network").Single.SetAttributeValue("port", smtpPort)
        config.Save(Path.Combine(root, "web.config"))

        Dim fcgiPort = FreePort()
        ' The FastCGI server listens on its own free port, and the nginx config passes every
        ' request there.
        FastCgi = StartAndWait("/usr/bin/fastcgi-mono-server4", String.Format("/applications=/:{0} /socket=tcp:127.0.0.1:{1}", root, fcgiPort), fcgiPort)
        ' Braces are doubled for String.Format. "daemon off" keeps nginx in the foreground so the
        ' returned Process is nginx itself, and the pid, log and temp paths all lie under Dir,
        ' which Dispose deletes.
        File.WriteAllText(Path.Combine(Dir, "nginx.conf"), String.Format(
            "daemon off; pid {0}/nginx.pid; error_log {0}/error.log; events {{}} http {{ access_log off; " &
            "client_body_temp_path {0}/t1; fastcgi_temp_path {0}/t2; proxy_temp_path {0}/t3; uwsgi_temp_path {0}/t4; scgi_temp_path {0}/t5; " &
            "server {{ listen 127.0.0.1:{1}; root {2}; location / {{ include /etc/nginx/fastcgi_params; fastcgi_param PATH_INFO """"; " &
            "fastcgi_param SCRIPT_FILENAME $document_root$fastcgi_script_name; fastcgi_pass 127.0.0.1:{3}; }} }} }}", Dir, Port, root, fcgiPort))
        ' A constructor that throws never reaches Dispose, so the FastCGI server already running
        ' is stopped here before rethrowing.
        Try
            Nginx = StartAndWait("/usr/sbin/nginx", String.Format("-c {0}/nginx.conf -e {0}/error.log", Dir), Port)
        Catch
            StopPeer(FastCgi)
            Throw
        End Try
    End Sub

    Function GetPage(pathAndQuery As String) As String
        ' Proxy = Nothing sends the loopback request directly, past any configured proxy. The 120
        ' s timeout leaves room for a slow first request to the page.
        Dim req = CType(WebRequest.Create("http://127.0.0.1:" & Port & "/" & pathAndQuery), HttpWebRequest)
        req.Timeout = 120000
        req.Proxy = Nothing
        Using resp = req.GetResponse(), r As New StreamReader(resp.GetResponseStream)
            Return r.ReadToEnd
        End Using
    End Function

    ''' <summary>
    ''' The order is nginx first, then the FastCGI backend behind it, and only then the directory
    ''' both used.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        StopPeer(Nginx)
        StopPeer(FastCgi)
        Directory.Delete(Dir, True)
    End Sub
End Class

''' <summary>The page of tests/web/Default.aspx: mails what the query string gives through C_WebMail.</summary>
Public Class WebMailPage
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' The page's whole output is the text send_email returns, which the web test compares with
    ''' "OK".
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Response.Write(C_WebMail.send_email(Request("to"), Request("subject"), Request("body")))
    End Sub
End Class
