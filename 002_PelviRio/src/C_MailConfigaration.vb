''' <summary>
''' Holds the SMTP server settings that C_MailClient.SendEmail turns into an SmtpClient, its
''' credentials and the default sender. The constructor sets only host and port. ValidData then
''' checks that host, port, user name and sender are filled in and that user name and sender parse
''' as e-mail addresses, adding one message per problem to the inherited error list.
''' </summary>
Public Class C_MailConfigaration
    Inherits C_ValidData
    ''' <summary>
    ''' Fallback sender, used by SendEmail when the mail data has no MailFrom; ValidData still
    ''' requires it in every case.
    ''' </summary>
    Dim _smtpFrom As String = ""
    Dim _smtpHost As String = ""
    Dim _smtpPassword As String = ""
    ''' <summary>
    ''' Kept as text. ValidData checks only that it is not empty, and SendEmail converts it with
    ''' CInt.
    ''' </summary>
    Dim _smtpPort As String = ""
    Dim _smtpUserName As String = ""
    ''' <summary>
    ''' Applied to the network credential only when it is not empty; ValidData never checks it or
    ''' the password.
    ''' </summary>
    Dim _smtpDomain As String = ""
    ''' <summary>
    ''' Copied to SmtpClient.EnableSsl just before sending.
    ''' </summary>
    Dim _smtpSslTls As Boolean = False
    ''' <summary>
    ''' When True, SendEmail requests a success delivery notification and adds the sender to the
    ''' reply-to list.
    ''' </summary>
    Dim _notifyEmail As Boolean = False
    ''' <summary>
    ''' True by default, so the user name must pass CheckEmailAddres unless CheckUserNameMailFormat
    ''' is set to False, for example for a plain account name such as 'mailuser'.
    ''' </summary>
    Dim _usernameEmailFormat As Boolean = True
    ''' <summary>
    ''' True by default; when False, SendEmail leaves the client on default credentials, although
    ''' ValidData still demands a user name.
    ''' </summary>
    Dim _useUserCredentials As Boolean = True

    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="smtpHost"></param>
    ''' <param name="smtpPort"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal smtpHost As String, ByVal smtpPort As String)
        MyBase.New()
        ' Sender, user name and the other settings stay empty until they are set, so ValidData
        ' fails until at least SmtpUserName and SmtpFrom are assigned.
        _smtpHost = smtpHost
        _smtpPort = smtpPort
    End Sub

    ''' <summary>
    ''' Email überprüfung
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property CheckUserNameMailFormat() As Boolean
        Set(ByVal value As Boolean)
            _usernameEmailFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt zurück ob die daten in ordnung sind
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidData() As Boolean
        ' Clearing first means repeated calls report only the current state.
        CleaErrors()
        If Me.SmtpHost = "" Then
            AddErrorMsg("Smtp Host ist nicht vorhanden.")
        End If
        If Me.SmtpPort = "" Then
            AddErrorMsg("Smtp Port ist nicht vorhanden.")
        End If

        If Me.SmtpUserName = "" Then
            AddErrorMsg("Smtp UserName ist nicht vorhanden.")
        Else
            If _usernameEmailFormat Then
                Dim strError As String = ""
                ' CheckEmailAddres accepts a list separated by ';' and fails if any entry is
                ' invalid; the invalid entries, joined by ',', appear in the bracketed text.
                If C_MailChecking.CheckEmailAddres(Me.SmtpUserName, strError) = False Then
                    AddErrorMsg("Smtp UserName ist ungültig. [" & strError & "]")
                End If
            End If
        End If

        ' The sender is required here even though C_MailData.MailFrom takes precedence when it is
        ' set.
        If Me.SmtpFrom = "" Then
            AddErrorMsg("Smtp MailFrom ist nicht vorhanden.")
        Else
            Dim strError As String = ""
            If C_MailChecking.CheckEmailAddres(Me.SmtpFrom, strError) = False Then
                AddErrorMsg("Smtp MailFrom ist ungültig. [" & strError & "]")
            End If
        End If

        Return IsValid
    End Function
    ''' <summary>
    ''' SMTP (Absender)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpFrom() As String
        Get
            Return _smtpFrom
        End Get
        Set(ByVal value As String)
            _smtpFrom = value
        End Set
    End Property

    ''' <summary>
    ''' Smtp Host
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpHost() As String
        Get
            Return _smtpHost
        End Get
        Set(ByVal value As String)
            _smtpHost = value
        End Set
    End Property
    ''' <summary>
    ''' Smtp Port
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpPort() As String
        Get
            Return _smtpPort
        End Get
        Set(ByVal value As String)
            _smtpPort = value
        End Set
    End Property

    ''' <summary>
    ''' Smtp Passwort
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpPassword() As String
        Get
            Return _smtpPassword
        End Get
        Set(ByVal value As String)
            _smtpPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Smtp UserName
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpUserName() As String
        Get
            Return _smtpUserName
        End Get
        Set(ByVal value As String)
            _smtpUserName = value
        End Set
    End Property

    ''' <summary>
    ''' Smtp Domain
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpDomain() As String
        Get
            Return _smtpDomain
        End Get
        Set(ByVal value As String)
            _smtpDomain = value
        End Set
    End Property
    ''' <summary>
    ''' Smtp Login mit Benutzerinformationen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseUserCredentials() As Boolean
        Get
            Return _useUserCredentials
        End Get
        Set(ByVal value As Boolean)
            _useUserCredentials = value
        End Set
    End Property
    ''' <summary>
    ''' Smtp SSL Login
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpSSL() As Boolean
        Get
            Return _smtpSslTls
        End Get
        Set(ByVal value As Boolean)
            _smtpSslTls = value
        End Set
    End Property

    ''' <summary>
    ''' Smtp Benachrichtigung per Email
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpNotifyEmail() As Boolean
        Get
            Return _notifyEmail
        End Get
        Set(ByVal value As Boolean)
            _notifyEmail = value
        End Set
    End Property
End Class
