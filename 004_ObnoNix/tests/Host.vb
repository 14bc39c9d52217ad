Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Start-up steps before the licence gate, once per test run: a fresh settings folder (XDG_DATA_HOME),
''' the data files of the program folder (Application.StartupPath, the runner's folder) removed, the
''' service stand-in (stubs/MidetorService) started on a free port with its data folder Stand.SvcData
''' and My.Settings pointed at it.
''' </summary>
Public Module Host
    Private started As Boolean
    Private svc As Process

    Public Sub Start()
        If started Then Return
        started = True
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "obnonix-tests-" & Guid.NewGuid.ToString("N")))
        Clean()
        StartService()
        ' AppMgr.Main up to the licence gate (the dialogs and the upgrade check are the tests' own)
        ObnoNix.C_Settings.CheckSettingsDirectory()
        ObnoNix.C_Settings.CheckSettingsFile()
        ObnoNix.C_Settings.Settings_erstellen()
        ObnoNix.C_Position.ImportGridConfiguration()
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
        Globalization.CultureInfo.DefaultThreadCurrentUICulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        GetType(ObnoNix.C_Settings).Assembly.GetType("ObnoNix.AppMgr").GetMethod("FillDefaultValues").Invoke(Nothing, Nothing)
        ObnoNix.C_Help.Reinstall_DispTransDataStructure()
        ObnoNix.C_Help.SetNetSecurityProtocol()
        S("CheckVersion") = "0"
        ObnoNix.C_Settings.Settings_speichern()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             svc.StandardInput.Close()
                                                             If Not svc.WaitForExit(5000) Then svc.Kill()
                                                             Directory.Delete(Stand.Dir, True)
                                                             Clean()
                                                         End Sub
    End Sub

    Public Sub Clean()
        For Each f In {"Data_DispTrans.xml", "DispTrans_position.xml", "DispTrans_positionTemp.xml", "MidetorDisp_Settings_Layout.xml"}
            File.Delete(Path.Combine(Application.StartupPath, f))
        Next
        For Each d In {"Druck", "ObnoNix"}
            If Directory.Exists(Path.Combine(Application.StartupPath, d)) Then Directory.Delete(Path.Combine(Application.StartupPath, d), True)
        Next
    End Sub

    Private Sub StartService()
        ' The desktop's "open with" (xdg-open) stands in as a script that lists what it is asked to open.
        Directory.CreateDirectory(Path.Combine(Stand.Dir, "bin"))
        File.WriteAllText(Path.Combine(Stand.Dir, "bin", "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Opened & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Stand.Dir, "bin", "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Stand.Dir, "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Directory.CreateDirectory(SvcData)
        File.WriteAllText(Path.Combine(SvcData, "users.txt"), "fahrer;geheim" & vbLf)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        svc = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Bin, "MidetorService.exe") & """ " & port & " """ & SvcData & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim up = svc.StandardOutput.ReadLineAsync()
        Assert.True(up.Wait(30000) AndAlso up.Result.StartsWith("MidetorService on"), "service stand-in did not start")
        S("Service") = "http://127.0.0.1:" & port & "/NetServiceWcf/Service.svc"
        S("Licence_Service") = "http://127.0.0.1:" & port & "/Licence/Service.svc"
    End Sub

    ''' <summary>The text of a written file as bytes in Latin-1, with the parts of an .xlsx, the base64 parts of an .mht and the inflated streams of a PDF.</summary>
    Public Function FileText(file As String) As String
        Dim b = IO.File.ReadAllBytes(file), s = Text.Encoding.GetEncoding(28591).GetString(b), sb As New Text.StringBuilder(s)
        For Each part In s.Split({"Content-Transfer-Encoding: base64"}, StringSplitOptions.None).Skip(1)
            part = part.Substring(part.IndexOf(vbCrLf & vbCrLf))
            sb.Append(Text.Encoding.UTF8.GetString(Convert.FromBase64String(part.Substring(0, part.IndexOf("--")))))
        Next
        If file.EndsWith(".xlsx") Then
            Using z As New ZipArchive(New MemoryStream(b))
                For Each e In z.Entries
                    Using rd As New StreamReader(e.Open()) : sb.Append(rd.ReadToEnd) : End Using
                Next
            End Using
        End If
        Dim i = s.IndexOf("stream" & vbLf)
        Do While i >= 0
            Try
                Using z As New DeflateStream(New MemoryStream(b, i + 9, s.IndexOf("endstream", i) - i - 9), CompressionMode.Decompress), rd As New StreamReader(z, Text.Encoding.GetEncoding(28591))
                    sb.Append(rd.ReadToEnd)
                End Using
            Catch ex As Exception
            End Try
            i = s.IndexOf("stream" & vbLf, i + 1)
        Loop
        Return sb.ToString
    End Function

    ''' <summary>My.Settings of ObnoNix (a Friend class there).</summary>
    Public ReadOnly Property S As System.Configuration.ApplicationSettingsBase
        Get
            Return GetType(ObnoNix.C_Settings).Assembly.GetType("ObnoNix.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing)
        End Get
    End Property

    ''' <summary>Friend member (designer control, handler) of a form, by name.</summary>
    Public Function M(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o)
            Dim f = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(o.GetType().Name, name)
    End Function

    ''' <summary>Texts of a control and its children; for a form also its own text fields (message boxes draw their text).</summary>
    Public Function Texts(c As Control) As String
        Dim s = c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control).Select(Function(x) Texts(x)))
        If TypeOf c Is Form Then s &= " " & String.Join(" ", c.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(c)))
        Return s
    End Function

    ''' <summary>
    ''' Runs job on an STA thread. The topmost modal form goes to onForm (posted, so dialogs it opens are
    ''' handled too; a timer is not re-entered on Mono): it returns "wait" (ask again), "keep" (handled,
    ''' leave open) or anything else (close it). Each handled form is listed with its texts in the result.
    ''' </summary>
    Public Function RunUi(job As Action, Optional onForm As Func(Of Form, String) = Nothing, Optional seconds As Integer = 90) As List(Of String)
        Dim seen As New List(Of String)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim done As New HashSet(Of Form)
                                Dim tm As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tm.Tick, Sub()
                                                        Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                                        If f Is Nothing OrElse Not done.Add(f) Then Return
                                                        f.BeginInvoke(Sub()
                                                                          Dim r = ""
                                                                          Try
                                                                              r = If(onForm Is Nothing, "", onForm(f))
                                                                          Catch ex As Exception
                                                                              err = ex
                                                                          End Try
                                                                          If r = "wait" Then
                                                                              done.Remove(f)
                                                                              Return
                                                                          End If
                                                                          seen.Add(f.GetType().Name & ": " & Texts(f))
                                                                          If r <> "keep" Then f.Close()
                                                                      End Sub)
                                                    End Sub
                                tm.Start()
                                Try
                                    job()
                                Catch ex As Exception
                                    If err Is Nothing Then err = ex
                                End Try
                                tm.Stop()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not x.InvokeRequired).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(seconds * 1000) Then Throw New TimeoutException(String.Join(" | ", seen))
        If err IsNot Nothing Then Throw New Exception(String.Join(" | ", seen), err)
        Return seen
    End Function
End Module
