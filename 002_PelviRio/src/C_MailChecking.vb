Imports System.Net.Mail
Public Module C_MailChecking

    ''' <summary>
    ''' Prüft die Email adresse und gibt eine retfunktion mit nur die gültigen mails zurück
    ''' </summary>
    ''' <param name="strEmail"></param>
    ''' <param name="strInvalidMails"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValidEmailAddress(ByVal strEmail As String, Optional ByRef strInvalidMails As String = "") As String
        strInvalidMails = ""
        Dim retVal As String = ""
        Dim List As New List(Of String)
        Dim strMails() As String = Split(strEmail, ";")

        For c As Integer = 0 To strMails.Count - 1

            Dim CheckMail As String = Trim(strMails(c))

            If CheckMail <> "" Then
                Try
                    Dim MailAddressTo As New MailAddress(CheckMail)
                    List.Add(CheckMail)
                    retVal = retVal & IIf(retVal = "", "", ";") & CheckMail
                Catch ex As Exception
                    strInvalidMails = strInvalidMails & If(strInvalidMails = "", "", ",") & CheckMail
                End Try
            End If

        Next

        List = List.Distinct.ToList ' remove duplicate
        retVal = ""
        For c As Integer = 0 To List.Count - 1
            retVal = retVal & IIf(retVal = "", "", ";") & List(c)
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' Gibt zurück ob es gültig ist
    ''' </summary>
    ''' <param name="EmailAdr"></param>
    ''' <param name="strError"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckEmailAddres(ByVal EmailAdr As String, Optional ByRef strError As String = "") As Boolean
        Dim strCheckedMailAdr As String = C_MailChecking.ValidEmailAddress(EmailAdr, strError)
        Return strError = "" And strCheckedMailAdr <> ""
    End Function
End Module
