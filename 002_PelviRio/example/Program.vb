''' <summary>
''' Example: sends one HTML mail with an attachment through C_MailClient.
''' Usage: mono SendMail.exe host port [to]
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        ' With fewer than two arguments nothing is sent and the exit code is 2. That keeps a usage
        ' error apart from 1, which Main returns when SendEmail reports a failure.
        If args.Length < 2 Then
            Console.WriteLine("Usage: SendMail.exe host port [to]")
            Return 2
        End If
        Dim cfg As New C_MailConfigaration(args(0), args(1))
        cfg.SmtpUserName = "dispatch@example.org"
        cfg.SmtpFrom = "dispatch@example.org"
        cfg.UseUserCredentials = False

        ' The recipient is args(2) when a third argument is given; otherwise it is the fixed
        ' default address.
        Dim data As New C_MailData(If(args.Length > 2, args(2), "driver@example.org"))
        data.MailSubject = "Lieferschein " & Format(Now, "dd.MM.yyyy")
        data.MailBody = "<h3>Lieferschein</h3>" & vbNewLine & "Die Ladeliste ist angehängt."
        data.AddAttachemnt(c_temp.writeToTempFile("Polter;Menge" & vbNewLine & "P-17;" & c_format.to_decimal("23,5")))

        Dim client As New C_MailClient(cfg, data)
        AddHandler client.OnEmailSended, Sub(m, sended, msg) Console.WriteLine(If(sended, "Sent to " & m.MailTo, "Not sent: " & msg))
        ' Only a True result from SendEmail gives exit code 0; any other result prints
        ' ErrorMessage and returns 1.
        If client.SendEmail() Then Return 0
        Console.WriteLine(client.ErrorMessage)
        Return 1
    End Function

End Module
