Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

Public Class PelviRioTests

    Shared Function NewClient(port As Integer, data As C_MailData) As C_MailClient
        Return New C_MailClient(New C_MailConfigaration("127.0.0.1", port.ToString) With {.SmtpUserName = "dispatch@example.org", .SmtpFrom = "dispatch@example.org"}, data)
    End Function

    <Fact>
    Public Sub MailClient_SendsHtmlMailWithAttachmentToAllRecipientsAndKeepsEmlCopy()
        Dim dir = TempDir()
        Dim attachment = Path.Combine(dir, "Ladeliste.csv")
        File.WriteAllText(attachment, "Polter;Menge" & vbCrLf & "P-17;23,5")
        Dim data As New C_MailData("driver@example.org; office@example.org") With {.MailCC = "cc@example.org", .MailBCC = "boss@example.org",
            .MailSubject = "Lieferschein 4711", .MailBody = "<b>Polter P-17</b>" & vbNewLine & "23,5 fm"}
        data.AddAttachemnt(attachment)
        Using sink As New SmtpSink()
            Dim client = NewClient(sink.Port, data)
            client.MailEmlFilePath = Path.Combine(dir, "copy.eml")
            Dim before = 0, after = ""
            ' "before" counts raises of OnBeforeEmailSending. "after" joins sended and msg, so
            ' "True" means a single raise that reported success with an empty message.
            AddHandler client.OnBeforeEmailSending, Sub(m As C_MailData, ByRef allow As Boolean) before += 1
            AddHandler client.OnEmailSended, Sub(m, sended, msg) after &= sended & msg

            Assert.True(client.SendEmail(), client.ErrorMessage)
            Assert.True(client.IsValid, client.ErrorMessage)
            Assert.Equal(1, before)
            Assert.Equal("True", after)
            Dim mail = sink.Mails(1).Single
            ' The two recipients, given separated by "; ", are expected comma-separated in one
            ' header. The BCC address is checked next, in the X-RcptTo header that aiosmtpd's
            ' Mailbox handler adds from the envelope recipients.
            For Each part In {"Subject: Lieferschein 4711", "From: dispatch@example.org", "driver@example.org, office@example.org", "Cc: cc@example.org", "text/html", "filename=Ladeliste.csv"}
                Assert.Contains(part, mail)
            Next
            Assert.Matches("X-RcptTo: .*boss@example.org", mail)
            ' The 22-byte file encodes to 32 base64 characters, short enough to stay on one line,
            ' so a plain substring check finds the encoded attachment.
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(attachment)), mail)
            Dim eml = File.ReadAllText(Path.Combine(dir, "copy.eml"))
            Assert.Contains("Subject: Lieferschein 4711", eml)
            Assert.Contains("filename=Ladeliste.csv", eml)
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(attachment)), eml)

            ' A failed .eml export keeps the mail sent but reports its error and leaves no file.
            Dim data2 = data.CopyValues()
            Dim client2 = NewClient(sink.Port, data2)
            ' The "missing" folder is never created, so writing the .eml copy there must fail.
            Dim badEml = Path.Combine(dir, "missing", "copy.eml")
            client2.MailEmlFilePath = badEml
            Assert.True(client2.SendEmail())
            Assert.Contains("Export eml", client2.ErrorMessage)
            ' After the failed export the client clears MailEmlFilePath.
            Assert.Equal("", client2.MailEmlFilePath)
            Assert.False(File.Exists(badEml))
            ' The sink now holds two mails: the first send and this one.
            Assert.Equal(2, sink.Mails(2).Length)
        End Using
        ' The directory is deleted only after the sink has been stopped by the end of the Using
        ' block.
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>Sends data with a small attachment to a sink and returns the mail as the sink got it.</summary>
    Shared Function SentWithAttachment(data As C_MailData) As String
        ' The attachment is added to the caller's data object, so data is changed by this call.
        ' Each call uses its own directory and sink.
        Dim dir = TempDir()
        File.WriteAllText(Path.Combine(dir, "Ladeliste.csv"), "Polter;Menge")
        data.AddAttachemnt(Path.Combine(dir, "Ladeliste.csv"))
        Using sink As New SmtpSink()
            Dim client = NewClient(sink.Port, data)
            Assert.True(client.SendEmail(), client.ErrorMessage)
            SentWithAttachment = sink.Mails(1).Single
        End Using
        Directory.Delete(dir, True)
    End Function

    <Fact>
    Public Sub MailClient_SendsHtmlViewInItsOwnPartNextToTheAttachment()
        Dim data As New C_MailData("driver@example.org") With {.MailSubject = "Lieferschein 4712"}
        ' In the pattern, (?si) makes matching case-insensitive and lets the dot cross lines. The
        ' \r?\n accepts the blank line that ends the part's headers with or without CR.
        data.ConvertBodyToView("<h3>Polter P-17</h3>")
        ' the HTML stands in a part of its own (after a boundary line and its headers), the attachment after it
        Assert.Matches("(?si)\n--[^\n]*\ncontent-type: text/html[^\n]*\n([^\n]+\n)*\r?\n<h3>Polter P-17</h3>.*\n--.*filename=Ladeliste\.csv", SentWithAttachment(data))
    End Sub

    <Fact>
    Public Sub MailClient_SendsAttachmentsWithoutBody()
        ' No MailBody is set, yet the attachment must still be sent.
        Assert.Contains("filename=Ladeliste.csv", SentWithAttachment(New C_MailData("driver@example.org") With {.MailSubject = "Ladeliste"}))
    End Sub

    <Fact>
    Public Sub MailClient_RefusesInvalidRecipientOrCancelledSend()
        ' FreePort gives a port with no listener, so nothing is delivered; the invalid second
        ' address must be named in OnEmailSended's message.
        Dim client = NewClient(FreePort(), New C_MailData("driver@example.org;kein-empfaenger"))
        Dim reported = ""
        AddHandler client.OnEmailSended, Sub(m, sended, msg) reported = msg
        Assert.False(client.SendEmail())
        client.ShowError()
        Assert.Contains("kein-empfaenger", reported)

        Dim cancelled = NewClient(FreePort(), New C_MailData("driver@example.org"))
        Dim afterRaised = False
        ' The handler clears the ByRef allow flag. SendEmail must then return False without
        ' raising OnEmailSended.
        AddHandler cancelled.OnBeforeEmailSending, Sub(m As C_MailData, ByRef allow As Boolean) allow = False
        AddHandler cancelled.OnEmailSended, Sub(m, sended, msg) afterRaised = True
        Assert.False(cancelled.SendEmail())
        Assert.False(afterRaised)
    End Sub

    <Fact>
    Public Sub WebMail_SendsWithTheWebConfigMailSettingsFromAnAspNetPage()
        ' Called outside an ASP.NET request, send_email returns "Error". Inside the page, the
        ' sender must come from the site's web.config, since only to, subject and body are passed.
        Assert.Equal("Error", C_WebMail.send_email("driver@example.org", "Outside ASP.NET", "-"))
        Using sink As New SmtpSink(), site As New WebSite(sink.Port)
            ' "%20" in the query decodes to the space in "Tour 12".
            Assert.Equal("OK", site.GetPage("Default.aspx?to=driver@example.org;office@example.org&subject=Tour%2012&body=Abfahrt").Trim)
            Dim mail = sink.Mails(1).Single
            For Each part In {"Subject: Tour 12", "From: webshop@example.org", "driver@example.org, office@example.org", "Abfahrt"}
                Assert.Contains(part, mail)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AddressLists_KeepValidAddressesOnceAndReportInvalidOnes()
        Dim invalid = ""
        Assert.Equal("a@example.org;b@example.org", C_MailChecking.ValidEmailAddress(" a@example.org;kein@@;b@example.org ;a@example.org", invalid))
        Assert.Equal("kein@@", invalid)
        Assert.False(C_MailChecking.CheckEmailAddres("a@example.org;kein@@"))
        Assert.True(C_MailChecking.CheckEmailAddres("a@example.org;b@example.org"))
        invalid = ""
        ' c_format.CheckEmail gives the same result for "x y", which has no @ and a space.
        Assert.Equal("a@example.org;b@example.org", c_format.CheckEmail("a@example.org;x y;b@example.org;a@example.org", invalid))
        Assert.Equal("x y", invalid)
        Assert.Equal("a@example.org;b@example.org", c_format.ValidateEmails("a@example.org;x y;b@example.org"))
    End Sub

    <Fact>
    Public Sub Cryption3Des_RoundTripsTextWithItsKeyOnly()
        Dim secret = "Passwort für SMTP: ä#1"
        ' The key and the text both hold non-ASCII characters. Decryption with the same key must
        ' restore the text, and a different key must give a different ciphertext.
        Dim encrypted = New c_cryption3Des("Schlüssel").EncryptData(secret)
        Assert.NotEqual(secret, encrypted)
        Assert.Equal(secret, New c_cryption3Des("Schlüssel").DecryptData(encrypted))
        Assert.NotEqual(encrypted, New c_cryption3Des("anderer").EncryptData(secret))
    End Sub

    <Fact>
    Public Sub Format_ToDecimalReadsCommaAndDotUnderEachCulture()
        ' The thread culture is saved and restored in Finally, so the cultures set here never
        ' reach other tests.
        Dim saved = Thread.CurrentThread.CurrentCulture
        Try
            For Each name In {"de-DE", "en-US"}
                Thread.CurrentThread.CurrentCulture = New CultureInfo(name)
                ' Comma and dot are both read as the decimal separator under either culture, and
                ' an empty string gives 0.
                Assert.Equal(23.5D, c_format.to_decimal("23,5"))
                Assert.Equal(23.5D, c_format.to_decimal("23.5"))
                Assert.Equal(0D, c_format.to_decimal(""))
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub Format_BuildsSqlLiteralsAndNullForInvalidDateOrTime()
        ' "7:5" is padded to "07:05:00". An hour, minute or second out of range, or a non-number,
        ' yields the literal NULL. In SQL Server's CONVERT, style 108 is hh:mi:ss and 104 is
        ' dd.mm.yyyy.
        Assert.Equal("CONVERT(datetime, '07:05:00', 108)", c_format.TransTime_toSQL("7:5"))
        Assert.Equal("CONVERT(datetime, '23:59:59', 108)", c_format.TransTime_toSQL("23:59:59"))
        For Each invalid In {"24:00", "12:60", "12:30:60", "ab:10"}
            Assert.Equal("NULL", c_format.TransTime_toSQL(invalid))
        Next
        Assert.Equal("CONVERT(date, '01.02.2013', 104)", c_format.TransDate_toSQL("1.2.2013"))
        Assert.Equal("NULL", c_format.TransDate_toSQL("32.01.2013"))
        Assert.Equal("CONVERT(datetime, '31.12.2013 23:05:00', 104)", c_format.TransDateTime_toSQL("31.12.2013 23:5"))
        Assert.Equal("NULL", c_format.TransDateTime_toSQL("31.12.2013 24:00"))
        ' The Oracle form keeps only the date part and drops "10:00".
        Assert.Equal("to_date('25.09.2013','DD.MM.YYYY')", c_format.TransDate_toORCL("25.09.2013 10:00"))
        ' to_sqlUpdate rewrites sql in place. It spaces the "=" signs, doubles the quote in
        ' O'Brien and turns '' into NULL. Double spaces are collapsed before comparing because the
        ' exact spacing is not part of the check.
        Dim sql = "UPDATE Polter SET Name='O'Brien', Menge=1.5, Info='' WHERE ID=3"
        c_format.to_sqlUpdate(sql)
        Assert.Equal("UPDATE Polter SET Name = 'O''Brien', Menge = 1.5, Info = NULL WHERE ID=3", Replace(sql, "  ", " "))
        ' A comma and an "=" inside quoted values must not split or rewrite the assignment.
        sql = "UPDATE Polter SET Adresse='Weg 1, Bern', Info='a=b' WHERE ID=3"
        c_format.to_sqlUpdate(sql)
        Assert.Equal("UPDATE Polter SET Adresse = 'Weg 1, Bern', Info = 'a=b' WHERE ID=3", Replace(sql, "  ", " "))
        ' The WHERE inside the parenthesised subquery stays untouched; only the outer assignment
        ' gains spaces.
        sql = "UPDATE Polter SET Menge=(SELECT MAX(M) FROM T WHERE ID=2) WHERE ID=3"
        c_format.to_sqlUpdate(sql)
        Assert.Equal("UPDATE Polter SET Menge = (SELECT MAX(M) FROM T WHERE ID=2) WHERE ID=3", Replace(sql, "  ", " "))
    End Sub

    ''' <summary>
    ''' Truck has public read-write properties for the serializing round trip below.
    ''' </summary>
    Public Class Truck
        Public Property Plate As String
        Public Property Load As Decimal
    End Class

    <Fact>
    Public Sub XmlHelper_RoundTripsAnObjectAndFindsElementsIgnoringCase()
        Dim doc = New Truck With {.Plate = "S-LB 123", .Load = 23.5D}.Serialize()
        Assert.Equal("Truck", doc.Root.Name.LocalName)
        ' ElementsCaseInsensitive finds the Plate element from "PLATE".
        Assert.Equal("S-LB 123", doc.Root.ElementsCaseInsensitive("PLATE").Single.Value)
        Dim back = doc.Deserialize(Of Truck)()
        Assert.Equal("S-LB 123", back.Plate)
        Assert.Equal(23.5D, back.Load)
    End Sub

    <Fact>
    Public Sub Grid_ColumnsShowBoundDataInTheirFormat()
        Dim table As New DataTable()
        table.Columns.Add("Menge", GetType(Decimal))
        table.Columns.Add("Fertig", GetType(Boolean))
        table.Rows.Add(1234.5D, True)
        ' The grid sits on no form, so it gets its own BindingContext; without one, a DataGridView
        ' creates no rows from its DataSource.
        Using grid As New DataGridView() With {.AutoGenerateColumns = False, .BindingContext = New BindingContext()}
            grid.Columns.Add(c_grid.dgvCol("Menge", "Menge fm", "N2"))
            grid.Columns.Add(c_grid.dgvChbCol("Fertig", "Fertig", ""))
            grid.DataSource = table
            Assert.Equal("Menge fm", grid.Columns(0).HeaderText)
            Assert.Equal(DataGridViewContentAlignment.MiddleRight, grid.Columns(0).DefaultCellStyle.Alignment)
            ' The expected text is built with ToString("N2") under the current culture, so the
            ' check holds under any culture.
            Assert.Equal(1234.5D.ToString("N2"), grid.Rows(0).Cells(0).FormattedValue)
            Assert.Equal(True, grid.Rows(0).Cells(1).Value)
        End Using
    End Sub

    <Fact>
    Public Sub TempFile_HoldsTheTextWithALineBreak()
        Dim f = c_temp.writeToTempFile("Polter P-17")
        ' writeToTempFile appends Environment.NewLine after the text.
        Assert.Equal("Polter P-17" & Environment.NewLine, File.ReadAllText(f))
        File.Delete(f)
    End Sub

End Class
