' Sends one message described by a C_MailData through an SMTP server described by a
' C_MailConfigaration, and reports problems through the error list inherited from C_ValidData.
' SendEmail first checks that both objects exist, then lets each one validate itself, and then
' asks OnBeforeEmailSending handlers for permission before it builds a MailMessage and SmtpClient
' from the two objects. OnEmailSended reports the outcome of a real send attempt; validation
' failures and a cancelled send raise nothing there, which ShowError can make up for. After a
' successful send, SaveMsgFile can also write the message as an .eml file to MailEmlFilePath.
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Reflection

Imports System.Net

Public Class C_MailClient
    Inherits C_ValidData

    ''' <summary>
    ''' Raised with sended True and an empty message after a successful send, or with False and the
    ''' exception message after a failed one; ShowError also raises it with the collected validation
    ''' errors.
    ''' </summary>
    Public Delegate Sub EmailSendedEventHandler(ByVal mailValues As C_MailData, ByVal sended As Boolean, ByVal ReturnErrorMsg As String)
    ''' <summary>
    ''' Handlers receive AllowSend as True and can set it to False to stop SendEmail before any
    ''' message or client is built.
    ''' </summary>
    Public Delegate Sub EmailSendingEventHandler(ByVal mailValues As C_MailData, ByRef AllowSend As Boolean)

    Public Event OnEmailSended As EmailSendedEventHandler
    Public Event OnBeforeEmailSending As EmailSendingEventHandler
    ''' <summary>
    ''' Empty means no .eml export after sending; a failed export resets it to empty, because
    ''' SaveMsgFile receives the property ByRef and VB copies the cleared value back.
    ''' </summary>
    Dim _EmlFilePath As String = ""
    Dim _mailSettings As C_MailConfigaration = Nothing
    Dim _mailData As C_MailData = Nothing

    Public Property MailEmlFilePath() As String
        Get
            Return _EmlFilePath
        End Get
        Set(ByVal value As String)
            _EmlFilePath = value
        End Set
    End Property
 
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="mailSettings"></param>
    ''' <param name="mailData"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal mailSettings As C_MailConfigaration, ByVal mailData As C_MailData)
        MyBase.New()
        ' Either argument may be Nothing at this point; ValidData reports that before SendEmail
        ' uses them.
        _mailSettings = mailSettings
        _mailData = mailData
    End Sub

    ''' <summary>
    ''' Maildaten
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EmailData() As C_MailData
        Get
            Return _mailData
        End Get
        Set(ByVal Value As C_MailData)
            _mailData = Value
        End Set
    End Property

    ''' <summary>
    ''' Maileinstellungen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SmtpSettings() As C_MailConfigaration
        Get
            Return _mailSettings
        End Get
    End Property

    ''' <summary>
    ''' Zeigt fehler an event
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowError()
        ' SendEmail raises no event when validation fails, so a caller can call this afterwards to
        ' send those messages to the same OnEmailSended handler.
        If IsValid = False Then
            RaiseEvent OnEmailSended(_mailData, False, ErrorMessage)
        End If
    End Sub

    ''' <summary>
    ''' Sendet die Email
    ''' </summary>
    ''' <remarks></remarks>
    Public Function SendEmail() As Boolean
        Dim rc As Boolean = False
        ' Errors from an earlier call are dropped, so ErrorMessage afterwards describes only this
        ' attempt.
        Me.CleaErrors()
        If Me.ValidData() = True Then
            ' The settings and data objects collect errors in their own lists; their text is
            ' copied into this object's list so that a single ErrorMessage carries everything.
            If _mailSettings.ValidData = False Then
                AddErrorMsg(_mailSettings.ErrorMessage)
            Else
                If _mailData.ValidData = False Then
                    AddErrorMsg(_mailData.ErrorMessage)
                Else
                    Dim send As Boolean = True
                    ' A cancelled send returns False with no error entry and no OnEmailSended
                    ' event.
                    RaiseEvent OnBeforeEmailSending(Me.EmailData, send)
                    If send = True Then
                        ' Sender precedence is the data's MailFrom, then the settings' SmtpFrom,
                        ' then this fixed address.
                        Dim RootMailAdress As MailAddress = New MailAddress("noreply@mailer.example")
                        If _mailData.MailFrom <> "" Then
                            RootMailAdress = New MailAddress(_mailData.MailFrom)
                        ElseIf _mailSettings.SmtpFrom <> "" Then
                            RootMailAdress = New MailAddress(_mailSettings.SmtpFrom)
                        End If

                        Dim Client As New SmtpClient()
                        Dim mailAuth As New System.Net.NetworkCredential() With {.UserName = _mailSettings.SmtpUserName, .Password = _mailSettings.SmtpPassword}

                        If _mailSettings.SmtpDomain <> "" Then
                            mailAuth.Domain = _mailSettings.SmtpDomain
                        End If
                        ' Credentials is assigned only after UseDefaultCredentials is set to
                        ' False, because setting that flag replaces the Credentials value.
                        ' Mono has no default (Windows) credentials and throws NotImplementedException here; it sends without them.
                        If Type.GetType("Mono.Runtime") Is Nothing Then Client.UseDefaultCredentials = True

                        ' With UseUserCredentials, the configured name, password and optional
                        ' domain replace the default credentials.
                        If _mailSettings.UseUserCredentials Then
                            Client.UseDefaultCredentials = False
                            Client.Credentials = mailAuth
                        End If
                        Client.Host = _mailSettings.SmtpHost
                        ' CInt throws for a non-numeric port; because this happens before the Try
                        ' block, the exception leaves SendEmail without an event or an error
                        ' entry.
                        Client.Port = CInt(_mailSettings.SmtpPort)

                        Dim mMail As New MailMessage() With {.From = RootMailAdress}
                        mMail.Subject = _mailData.MailSubject
                        Dim MailAdresses() As String
                      
                        MailAdresses = Split(C_MailChecking.ValidEmailAddress(_mailData.MailTo), ";")
                        For c As Integer = 0 To MailAdresses.Count - 1
                            If Trim(MailAdresses(c)) <> "" Then
                                Dim MailAddressTo As New MailAddress(MailAdresses(c))
                                mMail.To.Add(MailAddressTo)
                            End If
                        Next
                        MailAdresses = {}
                        MailAdresses = Split(C_MailChecking.ValidEmailAddress(_mailData.MailCC), ";")
                        For c As Integer = 0 To MailAdresses.Count - 1
                            If Trim(MailAdresses(c)) <> "" Then
                                Dim MailAddressCc As New MailAddress(MailAdresses(c))
                                mMail.CC.Add(MailAddressCc)
                            End If
                        Next
                        MailAdresses = {}
                        MailAdresses = Split(C_MailChecking.ValidEmailAddress(_mailData.MailBCC), ";")
                        For c As Integer = 0 To MailAdresses.Count - 1
                            If Trim(MailAdresses(c)) <> "" Then
                                Dim MailAddressBcc As New MailAddress(MailAdresses(c))
                                mMail.Bcc.Add(MailAddressBcc)
                            End If
                        Next

                        Try
                            For c As Integer = 0 To _mailData.MailAttachment.Count - 1
                                ' Files that have disappeared since validation are skipped
                                ' silently instead of failing the send.
                                If IO.File.Exists(_mailData.MailAttachment(c)) = True Then
                                    Dim file As New Attachment(_mailData.MailAttachment(c))
                                    mMail.Attachments.Add(file)
                                End If
                            Next

                            ' With notification on, the server is asked for a success report, and
                            ' the sender also becomes the reply-to address.
                            mMail.DeliveryNotificationOptions = If(_mailSettings.SmtpNotifyEmail, DeliveryNotificationOptions.OnSuccess, DeliveryNotificationOptions.Never)
                            If _mailSettings.SmtpNotifyEmail Then
                                mMail.ReplyToList.Add(RootMailAdress)
                            End If

                            ' Plain bodies are sent as HTML, which is why the else branch turns
                            ' line breaks into <br>.
                            mMail.IsBodyHtml = True
                            If _mailData.IsBodyView Then
                                ' Mono writes a view without a body before the first MIME boundary when there are attachments; an empty plain-text body keeps it in its own part
                                mMail.Body = ""
                                mMail.IsBodyHtml = False
                                mMail.AlternateViews.Add(_mailData.MailBodyView)
                            Else
                                ' Replace gives Nothing for an empty body, which Mono refuses
                                mMail.Body = If(Replace(_mailData.MailBody, vbNewLine, "<br>"), "")
                            End If

                            Client.EnableSsl = _mailSettings.SmtpSSL
                            Client.Send(mMail)
                            ' The export runs only after Send succeeds; if the export fails, an
                            ' error is added, but rc still becomes True and the event still
                            ' reports success.
                            If MailEmlFilePath <> "" Then
                                SaveMsgFile(mMail, MailEmlFilePath, False)
                            End If
                            rc = True
                            RaiseEvent OnEmailSended(_mailData, True, "")

                        Catch ex As SmtpException

                            ' The error list keeps the full exception text, including the stack
                            ' trace, while handlers get only the message.
                            AddErrorMsg("Smtp Fehler: " & vbNewLine & vbNewLine & ex.ToString)
                            RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                        Catch ex As Exception
                            AddErrorMsg("Fehler: " & vbNewLine & vbNewLine & ex.ToString)
                            RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                        Finally
                            ' Disposing the message also disposes the attachments and alternate
                            ' views it holds, including a MailBodyView supplied by the C_MailData.
                            mMail.Dispose()
                            Client.Dispose()
                        End Try
                    End If 'send
                End If
            End If
        End If
        Return rc
    End Function

    ''' <summary>
    ''' Writes pMessage in MIME form to pFilename and replaces any existing file. Where
    ''' System.Net.Mail has an internal MailWriter, it is created and driven through reflection;
    ''' otherwise the message is delivered to a temporary pickup directory and that file is copied.
    ''' pFilename is ByRef so that a failure can clear the caller's path.
    ''' </summary>
    Private Sub SaveMsgFile(pMessage As System.Net.Mail.MailMessage, ByRef pFilename As String, Optional pAddUnsentHeader As Boolean = True)

        Try
            Using emlStream As IO.FileStream = IO.File.Open(pFilename, IO.FileMode.Create)
                ' SendEmail passes False, so its exports carry no X-Unsent header; with True, this
                ' line is written before the message headers.
                If pAddUnsentHeader Then
                    Dim writer As New IO.BinaryWriter(emlStream)
                    writer.Write(System.Text.Encoding.UTF8.GetBytes("X-Unsent: 1" & System.Environment.NewLine))
                End If
                Dim assembly As System.Reflection.Assembly = GetType(System.Net.Mail.SmtpClient).Assembly
                Dim mailWriterType As Type = assembly.GetType("System.Net.Mail.MailWriter")
                If mailWriterType Is Nothing Then
                    ' Mono has no MailWriter: its pickup-directory delivery writes the same .eml, copied here.
                    Dim pickupDir As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString)
                    IO.Directory.CreateDirectory(pickupDir)
                    For Each part As AttachmentBase In pMessage.Attachments.Cast(Of AttachmentBase).Concat(pMessage.AlternateViews)
                        part.ContentStream.Position = 0 ' Mono leaves the parts' streams read to the end by the send
                    Next
                    Using pickup As New SmtpClient() With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = pickupDir}
                        pickup.Send(pMessage)
                    End Using
                    ' The pickup directory was just created under a new GUID name, so the only
                    ' file in it is this message.
                    Using emlCopy As IO.FileStream = IO.File.OpenRead(IO.Directory.GetFiles(pickupDir)(0))
                        emlCopy.CopyTo(emlStream)
                    End Using
                    IO.Directory.Delete(pickupDir, True)
                    Return
                End If
                ' The internal constructor that takes a Stream makes the writer write directly
                ' into emlStream.
                Dim mailWriterContructor As System.Reflection.ConstructorInfo = mailWriterType.GetConstructor(BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {GetType(System.IO.Stream)}, Nothing)
                Dim mailWriter As Object = mailWriterContructor.Invoke(New Object() {emlStream})
                Dim sendMethod As System.Reflection.MethodInfo = GetType(System.Net.Mail.MailMessage).GetMethod("Send", BindingFlags.Instance Or BindingFlags.NonPublic)
                sendMethod.Invoke(pMessage, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {mailWriter, True, True}, Nothing)
                Dim closeMethod As System.Reflection.MethodInfo = mailWriter.GetType.GetMethod("Close", BindingFlags.Instance Or BindingFlags.NonPublic)
                ' Close pushes the writer's remaining output into emlStream before the Using block
                ' closes that stream.
                closeMethod.Invoke(mailWriter, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {}, Nothing)
            End Using
        Catch ex As Exception
            ' The Using block has already closed the stream when this runs, so the stream does not
            ' block the delete below.
            AddErrorMsg("Fehler: Export eml" & vbNewLine & ex.Message)
            ' A failed export leaves no part-written file behind.
            Try : IO.File.Delete(pFilename) : Catch : End Try
            pFilename = ""
        End Try

    End Sub


    Public Overrides Function ValidData() As Boolean
        ' Only the presence of both objects is checked here; SendEmail checks their contents
        ' through their own ValidData.
        Me.CleaErrors()
        If _mailSettings Is Nothing Then
            AddErrorMsg("Mail Einstellungen sind nicht vorhanden.")
        End If
        If _mailData Is Nothing Then
            AddErrorMsg("Mail Data sind nicht vorhanden.")
        End If
        Return Me.IsValid

    End Function
End Class
