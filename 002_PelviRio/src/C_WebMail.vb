Imports System.IO
Imports System.Net
Imports System.Net.Configuration
Imports System.Net.Mail
Imports System.Web
Imports System.Web.Configuration

''' <summary>
''' Shared helpers that send an HTML mail through the SMTP server configured in the web
''' application's mailSettings section.
''' </summary>
Public Class C_WebMail

    ''' <summary>
    ''' Recipient only: the sender comes from configuration, with no CC and no attachments.
    ''' </summary>
    Public Shared Function send_email(ByVal pAdressTo As String, ByVal pSubject As String, ByVal pBody As String) As String
        Return send_email(pAdressTo, "", "", pSubject, pBody, "")
    End Function

    ''' <summary>
    ''' The second argument goes to the CC slot and the sender override stays empty.
    ''' </summary>
    Public Shared Function send_email(ByVal pAdressTo As String, ByVal pAdressCC As String, ByVal pSubject As String, ByVal pBody As String) As String
        Return send_email(pAdressTo, "", pAdressCC, pSubject, pBody, "")
    End Function

    ''' <summary>
    ''' Returns "OK" on success and "Error" when there is no request context or the SMTP settings
    ''' are incomplete; otherwise it returns the text of the caught exception.
    ''' </summary>
    Public Shared Function send_email(ByVal pAdressTo As String, ByVal pAdressFrom As String, ByVal pAadressCC As String, ByVal pSubject As String, ByVal pBody As String, ByVal pAttachementPath As String) As String
        Dim sErreur As String = "OK"
        Try
            Try
                ' Reading the request path throws when no HTTP request is active, so calls made
                ' outside a web request end here with "Error".
                Dim CurrentPath = HttpContext.Current.Request.ApplicationPath.ToString()
            Catch ex As Exception
                sErreur = "Error"
                Return sErreur
            End Try

            Dim _mailSettings As MailSettingsSectionGroup = WebConfigurationManager.OpenWebConfiguration(HttpContext.Current.Request.ApplicationPath).GetSectionGroup("system.net/mailSettings")
            Dim _host As String = _mailSettings.Smtp.Network.Host
            Dim _password As String = _mailSettings.Smtp.Network.Password
            Dim _userName As String = _mailSettings.Smtp.Network.UserName
            Dim _port As Integer = _mailSettings.Smtp.Network.Port
            ' Host, user name and password are all required, and if any of them is Nothing nothing
            ' is sent.
            If (_host Is Nothing Or _password Is Nothing Or _userName Is Nothing) Then
                sErreur = "Error"
                Return sErreur
            End If
            ' ma adresse
            Dim adressFrom As MailAddress = New MailAddress(_mailSettings.Smtp.From.ToString)


            ' autorisation SMTP
            Using smtp As New SmtpClient
            Dim Credentials As New NetworkCredential With {.UserName = _userName, .Password = _password}
            smtp.UseDefaultCredentials = False
            smtp.Credentials = Credentials
            smtp.Host = _host
            smtp.Port = _port

            ' creation du mail
            Using Msg As New MailMessage With {.From = adressFrom}

            ' ajout du destinataire
            Dim strDest() As String = Split(pAdressTo, ";")
            ' The recipient string is split on semicolons, so "a;b" adds two To entries. An empty
            ' segment, such as one left by a trailing semicolon, makes MailAddress throw, and the
            ' outer Catch returns that exception's text.
            For z As Integer = 0 To strDest.Count - 1
                Dim adresseTo As New MailAddress(strDest(z))
                Msg.To.Add(adresseTo)
            Next

            ' adresse en cc
            ReDim strDest(-1)
            ' CC addresses use the same semicolon split, applied only when a CC string is given.
            If pAadressCC <> "" Then
                strDest = Split(pAadressCC, ";")
                For z As Integer = 0 To strDest.Count - 1
                    Dim adresseTo As New MailAddress(strDest(z))
                    Msg.CC.Add(adresseTo)
                Next
            End If

            ' A non-empty sender argument overrides the configured From address.
            If pAdressFrom <> "" Then
                Msg.From = New MailAddress(pAdressFrom)
            End If
            Msg.IsBodyHtml = True
            Msg.Subject = pSubject
            Msg.Body = pBody

            ReDim strDest(-1)
            ' Attachment paths are also separated by semicolons, and a path that does not exist is
            ' skipped without failing the send.
            If pAttachementPath <> "" Then
                strDest = Split(pAttachementPath, ";")
                For z As Integer = 0 To strDest.Count - 1
                    If File.Exists(strDest(z)) Then
                        Dim att As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(strDest(z))
                        Msg.Attachments.Add(att)
                    End If
                Next
            End If

            ' envoi
            smtp.Send(Msg)
            End Using
            End Using
        Catch ex As SmtpException
            ' SMTP failures get a prefix that sets them apart from other exceptions, such as
            ' malformed addresses.
            sErreur = "Smtp exception: " & ex.ToString
        Catch ex As Exception
            sErreur = ex.ToString
        End Try
        Return sErreur
    End Function


End Class
