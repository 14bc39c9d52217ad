' Holds one message's recipients, sender, subject, body and attachment paths for C_MailClient to
' send. Address fields are strings of entries separated by ';'. ValidData requires a recipient and
' checks every address field and attachment path that is given. The body is sent either as
' MailBody text or, once ConvertBodyToView or MailBodyView has supplied a view, as that view
' instead, and IsBodyView tells C_MailClient which one to use.
Imports System.Net.Mail
Public Class C_MailData
    Inherits C_ValidData

    Public Delegate Function BeforeSendvalidation(ByVal data As C_MailData) As Boolean

    Public Sub New(ByVal AdrMailTo As String)
        MyBase.New()
        ' Only the recipient is set here. The other text fields stay Nothing, which VB string
        ' comparisons treat as empty, so ValidData treats them as not given.
        _To = AdrMailTo
    End Sub

    ''' <summary>
    ''' ID and Tag are carried along for the caller and play no part in validation or sending.
    ''' </summary>
    Dim _id As String = ""
    Dim _tag As String = ""


    Dim _Subject As String
    Dim _To As String
    Dim _From As String
    Dim _Bcc As String
    Dim _Cc As String


    Dim _Body As String
    ''' <summary>
    ''' Created empty for each instance, so Count is 0 when nothing has been added.
    ''' </summary>
    Dim _Attachments As New List(Of String)
    ''' <summary>
    ''' A non-Nothing value makes IsBodyView True, and SendEmail then ignores MailBody.
    ''' </summary>
    Dim _BodyView As AlternateView = Nothing


    ''' <summary>
    ''' Mail Betreff
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailSubject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal value As String)
            _Subject = value
        End Set
    End Property
    ''' <summary>
    ''' Mail CC
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailCC() As String
        Get
            Return _Cc
        End Get
        Set(ByVal value As String)
            _Cc = value
        End Set
    End Property
    ''' <summary>
    ''' Mail Empfänger
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailTo() As String
        Get
            Return _To
        End Get
        Set(ByVal value As String)
            _To = value
        End Set
    End Property

    ''' <summary>
    ''' Mail BCC
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailBCC() As String
        Get
            Return _Bcc
        End Get
        Set(ByVal value As String)
            _Bcc = value
        End Set
    End Property

    ''' <summary>
    ''' Mail Absender
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailFrom() As String
        Get
            Return _From
        End Get
        Set(ByVal value As String)
            _From = value
        End Set
    End Property

    Public Property MailBodyView() As AlternateView
        Get
            Return _BodyView
        End Get
        Set(ByVal value As AlternateView)
            _BodyView = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return _id
        End Get
        Set(ByVal value As String)
            _id = value
        End Set
    End Property
    Public Property Tag() As String
        Get
            Return _tag
        End Get
        Set(ByVal value As String)
            _tag = value
        End Set
    End Property

    Public Sub ConvertBodyToView(ByVal contentHTML As String)
        ' Builds a UTF-8 HTML view and replaces any earlier view.
        _BodyView = AlternateView.CreateAlternateViewFromString(contentHTML, System.Text.Encoding.UTF8, "text/html")
    End Sub
    ''' <summary>
    ''' Mail Body Inhalt
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailBody() As String
        Get
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
        End Set
    End Property

    ''' <summary>
    ''' Mail Anhang (Pfad)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailAttachment() As List(Of String)
        Get
            Return _Attachments
        End Get
        Set(ByVal value As List(Of String))
            _Attachments = value
        End Set
    End Property

    Public ReadOnly Property MailEmlFilePath As String
        Get
            ' Returns the first attachment path, or an empty string when the list is empty; for
            ' example {'a.pdf','b.pdf'} gives 'a.pdf'.
            If _Attachments.Count > 0 Then
                Return _Attachments(0).ToString
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Fügt einen oder mehrere Anhang hinzu (Pfade getrennt durch ;)
    ''' </summary>
    ''' <param name="strFilePath"></param>
    ''' <remarks></remarks>
    Public Sub AddAttachemnt(ByVal strFilePath As String)
        ' Paths that do not exist are dropped without an error: 'a.pdf;missing.pdf' adds only
        ' 'a.pdf', if that file exists. A path that is already in the list is added again.
        If strFilePath <> "" Then
            Dim strFiles() As String = Split(strFilePath, ";")
            For c As Integer = 0 To strFiles.Count - 1
                If IO.File.Exists(strFiles(c)) Then
                    _Attachments.Add(strFiles(c))
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' gibt zurück ob der mailbody als View vorhanden ist
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsBodyView() As Boolean
        Get
            Return (_BodyView Is Nothing = False)
        End Get
    End Property

    ''' <summary>
    ''' erstellt eine Kopie
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CopyValues() As C_MailData
        ' The copy gets its own list. ID, Tag and the body view are not copied, and attachments
        ' pass through AddAttachemnt, so files that no longer exist are left out.
        Dim retVal As New C_MailData(Me.MailTo)
        retVal.MailSubject = Me.MailSubject
        retVal.MailFrom = Me.MailFrom
        retVal.MailBCC = Me.MailBCC
        retVal.MailCC = Me.MailCC
        retVal.MailBody = Me.MailBody
        For c As Integer = 0 To Me.MailAttachment.Count - 1
            retVal.AddAttachemnt(Me.MailAttachment(c))
        Next

        Return retVal
    End Function

    Public Overrides Function ValidData() As Boolean
        Me.CleaErrors()

        If Me.MailTo = "" Then
            AddErrorMsg("E-Mail-Empfänger ist nicht vorhanden.")
        Else
            Dim strError As String = ""
            If C_MailChecking.CheckEmailAddres(Me.MailTo, strError) = False Then
                AddErrorMsg("E-Mail-Empfänger ist ungültig. [" & strError & "]")
            End If
        End If

        ' CC, BCC and sender are optional, but when one of them is given, every entry in it must
        ' be valid.
        If Me.MailBCC <> "" Then
            Dim strError As String = ""
            If C_MailChecking.CheckEmailAddres(Me.MailBCC, strError) = False Then
                AddErrorMsg("MailAddressBcc ist ungültig. [" & strError & "]")
            End If
        End If
        If Me.MailCC <> "" Then
            Dim strError As String = ""
            If C_MailChecking.CheckEmailAddres(Me.MailCC, strError) = False Then
                AddErrorMsg("MailAddressCc ist ungültig. [" & strError & "]")
            End If
        End If
        If Me.MailFrom <> "" Then
            Dim strError As String = ""
            If C_MailChecking.CheckEmailAddres(Me.MailFrom, strError) = False Then
                AddErrorMsg("MailAddressFrom ist ungültig. [" & strError & "]")
            End If
        End If
        ' Each missing file adds its own message, so several can be reported at once.
        For c As Integer = 0 To Me.MailAttachment.Count - 1
            If IO.File.Exists(Me.MailAttachment(c)) = False Then
                AddErrorMsg("Anhangdatei wurde nicht gefunden. [" & Me.MailAttachment(c) & "]")
            End If
        Next

        Return IsValid
    End Function

End Class
