' Stand-in for the web services of 004_ObnoNix: MidetorNetService (at My.Settings.Service) and the
' licence service (at My.Settings.Licence_Service). One WCF server (basicHttpBinding, SOAP 1.1) on
' 127.0.0.1:<port>, at /NetServiceWcf/Service.svc and /Licence/Service.svc.
' Usage: MidetorService.exe <port> [data folder]; the data folder defaults to "Data" beside the exe. It runs until
' a line "quit" or the end of its input (in the background: sleep infinity | mono MidetorService.exe 8080 &).
Imports System.ServiceModel.Description

Public Module Program

    Public DataFolder As String

    Public Function Main(args As String()) As Integer
        If args.Length < 1 OrElse Not IsNumeric(args(0)) Then
            Console.Error.WriteLine("Usage: MidetorService.exe <port> [data folder]")
            Return 1
        End If
        DataFolder = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")))
        Dim baseUri As String = "http://127.0.0.1:" & args(0)
        Dim hosts As ServiceHost() = {Host(GetType(NetService), GetType(INetService), baseUri & "/NetServiceWcf/Service.svc"),
                                      Host(GetType(LicenceService), GetType(ILicenceService), baseUri & "/Licence/Service.svc")}
        Console.WriteLine("MidetorService on " & baseUri & ", data " & DataFolder)
        ' Runs until a line "quit" comes or its input ends (so it ends with the process that started it).
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing AndAlso line <> "quit"
            line = Console.ReadLine()
        End While
        For Each h In hosts
            h.Close()
        Next
        Return 0
    End Function

    Private Function Host(service As Type, contract As Type, address As String) As ServiceHost
        Dim binding As New BasicHttpBinding With {.MaxReceivedMessageSize = Integer.MaxValue, .MaxBufferSize = Integer.MaxValue}
        binding.ReaderQuotas = Xml.XmlDictionaryReaderQuotas.Max
        Dim h As New ServiceHost(service, New Uri(address))
        h.AddServiceEndpoint(contract, binding, "")
        h.Description.Behaviors.Find(Of ServiceDebugBehavior)().IncludeExceptionDetailInFaults = True
        h.Open()
        Return h
    End Function

    ''' <summary>The known users: lines "user;password" in users.txt of the data folder.</summary>
    Public Function KnownUser(user As String, password As String) As Boolean
        Dim f As String = Path.Combine(DataFolder, "users.txt")
        Return File.Exists(f) AndAlso File.ReadAllLines(f).Any(Function(l) l.Trim = user & ";" & password)
    End Function

    ''' <summary>A file name from the user and the time, for what is stored.</summary>
    Public Function StoreFile(folder As String, user As String, ext As String) As String
        Dim dir As String = Path.Combine(DataFolder, folder)
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, String.Join("_", user.Split(Path.GetInvalidFileNameChars())) & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & ext)
    End Function

End Module
