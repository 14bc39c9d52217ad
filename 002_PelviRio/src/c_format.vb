''' <summary>
''' Converts values between display text, SQL literal fragments and file paths, mostly through
''' shared functions that keep no state between calls. to_string chooses a numeric, percentage or
''' date format from a format key. to_sqlUpdate rewrites the assigned values of an UPDATE statement
''' in place. The Trans* functions build CONVERT or to_date expressions from dotted or
''' colon-separated text, and return the bare word NULL when the parts are not valid. ValidateEmails
''' relies on CheckEmail, and the two-argument PathEnviroVariables builds on the one-argument
''' overload.
''' </summary>
Public Class c_format

    ''' <summary>
    ''' Returns Object value to string
    ''' </summary>
    ''' <param name="p_valueObject"></param>
    ''' <param name="p_formatKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function to_string(p_valueObject As Object, p_formatKey As String) As String
        Dim Result As String

        ' Starting empty means DBNull, and any value that fails to parse for the chosen key, come
        ' back as "".
        Result = ""
        If Not IsDBNull(p_valueObject) Then
            If p_formatKey = "" Then
                Result = p_valueObject.ToString
            ElseIf p_formatKey = "0f" Then
                '...Decimal floating point only
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    Result = String.Format(valueDouble, "g")
                End If
            ElseIf p_formatKey = "0x" Then
                '...Decimal integer only
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    ' The custom format "0" rounds to a whole number, so 2.6 gives "3".
                    Result = Format(valueDouble, "0")
                End If
            ElseIf p_formatKey = "0%" Then
                '...Percentage without decimal
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    ' The "p" formats multiply by 100 and add the current culture's percent sign,
                    ' so 0.123 becomes 12 with that sign.
                    Result = valueDouble.ToString("p0")

                End If
            ElseIf p_formatKey = "0.0%" Then
                '...precentage with one decimal
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    ' One decimal place: 0.1234 becomes 12.3 with the percent sign.
                    Result = valueDouble.ToString("p1")
                End If
            ElseIf p_formatKey = "0.00%" Then
                '...precentage with two decimal
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    Result = valueDouble.ToString("p2")
                End If
            ElseIf InStr(p_formatKey, "0") > 0 Then
                '...Decimal thousand separator, selected number decimals
                Dim valueDouble As Double
                '----------------------------------------------------
                If Double.TryParse(p_valueObject, valueDouble) Then
                    ' The key is used as a custom numeric format, so "#,##0.00" turns 1234.5 into
                    ' 1,234.50 with the culture's group and decimal separators.
                    Result = Format(valueDouble, p_formatKey)
                End If
            Else
                '...Date and time format
                Dim valueDateTime As DateTime
                '----------------------------------------------------
                If DateTime.TryParse(p_valueObject, valueDateTime) Then
                    ' A key with no zero is taken as a date/time pattern such as "dd.MM.yyyy".
                    Result = Format(valueDateTime, p_formatKey)
                End If
            End If
        End If
        to_string = Result
    End Function

    ''' <summary>
    ''' converts string to decimal, using the decimal separator of the current culture
    ''' </summary>
    ''' <param name="_strValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function to_decimal(_strValue As String) As Decimal
        Dim decimalSeparator As String
        to_decimal = 0
        ' Formatting zero with "0.0" yields zero, separator, zero, so the second character is the
        ' current culture's decimal separator.
        decimalSeparator = Mid(Format(0, "0.0"), 2, 1) 'The decimal separator according to the current culture.
        If _strValue = "" Then
            to_decimal = 0
            Exit Function
        End If
        ' Both "." and "," are mapped to the culture separator before the text is implicitly
        ' converted to Decimal. For example, "1.5" and "1,5" both give 1.5. If the separator is
        ' neither character, the result stays 0.
        Select Case decimalSeparator
            Case ","
                to_decimal = Replace(_strValue, ".", ",")
            Case "."
                to_decimal = Replace(_strValue, ",", ".")
        End Select
    End Function

    Public Shared Function ReplaceString(input As String, find As String, replace As String, matchWholeWord As Boolean) As String
        ' find is used as a regular expression pattern, not as literal text, so characters such as
        ' "." or "(" keep their pattern meaning. \b limits matches to whole words.
        Dim search As String = If(matchWholeWord, String.Format("\b{0}\b", find), find)
        Return System.Text.RegularExpressions.Regex.Replace(input, search, replace)
    End Function

    ''' <summary>
    ''' Rewrites the values assigned between " SET " and WHERE/FROM, and copies every other
    ''' character unchanged. For example, UPDATE t SET a='it's', b=, c=1.5 WHERE id=3 becomes UPDATE
    ''' t SET a = 'it''s', b = NULL, c = 1.5  WHERE id=3.
    ''' </summary>
    Public Shared Sub to_sqlUpdate(ByRef p_strSQL As String)
        Dim Result As String
        Dim fldSQL As String
        Dim valueSQL As String
        Dim valueBracket As Integer
        Dim valueEqual As Boolean
        Dim isSET As Boolean
        Dim valueQuote As Boolean

        Result = ""
        fldSQL = ""
        valueEqual = False
        isSET = False
        For cnt As Integer = 1 To Len(p_strSQL)
            'update value it is between SET and WHERE
            If Mid(p_strSQL, cnt, 5) = " SET " Then
                isSET = True
            End If
            ' Inside a quoted value "=", "(", ")" and "," are text, and the value ends only at a quote.
            valueQuote = valueEqual And Left(Mid(fldSQL, 2).Trim(), 1) = "'"
            If isSET = True And Not valueQuote Then
                If Mid(p_strSQL, cnt, 1) = "=" And valueBracket = 0 Then
                    valueEqual = True
                    ' Capture restarts at each "=" outside a quoted or bracketed value, so the "="
                    ' itself is the first captured character and is dropped again by Mid(fldSQL, 2).
                    fldSQL = ""
                ElseIf Mid(p_strSQL, cnt, 1) = "(" Then
                    ' Bracket depth keeps an "=" or "," inside a function call or subquery from
                    ' starting or ending a value.
                    valueBracket = valueBracket + 1
                ElseIf Mid(p_strSQL, cnt, 1) = ")" Then
                    valueBracket = valueBracket - 1
                End If
            End If
            If valueEqual = True Then
                ' While a value is being captured, its characters go to fldSQL instead of Result,
                ' so the original "=" and the spacing around it are replaced later.
                fldSQL = fldSQL & Mid(p_strSQL, cnt, 1)
                'update value is caught, if next is ',' it mean that value inside bracket
                If valueBracket = 0 And (Not valueQuote Or Mid(p_strSQL, cnt, 1) = "'") And ((Mid(p_strSQL, cnt + 1).Trim() = "") Or (Mid(Mid(p_strSQL, cnt + 1).Trim(), 1, 1) = ",") Or (Mid(Mid(p_strSQL, cnt + 1).Trim().ToUpper(), 1, 6) = "WHERE ") Or (Mid(Mid(p_strSQL, cnt + 1).Trim().ToUpper(), 1, 5) = "FROM ")) Then
                    valueSQL = Mid(fldSQL, 2).Trim()
                    ' An empty assignment such as "b=," or an empty string literal becomes NULL.
                    If valueSQL = "" Or valueSQL = "''" Then
                        valueSQL = "NULL"
                    ElseIf Left(valueSQL, 1) = "(" Then
                        'Empty
                    ElseIf Left(valueSQL, 1) = "'" Then
                        ' Doubling every quote and then removing the first and last character
                        ' escapes only the inner quotes. 'it's' becomes ''it''s'' and then
                        ' 'it''s'.
                        valueSQL = Replace(valueSQL, "'", "''")
                        valueSQL = Mid(valueSQL, 2, Len(valueSQL) - 2)
                    Else
                        'decimal
                        Dim blnIsNumeric As Boolean = False
                        ' Numbers are checked with the culture's separator, then written with a
                        ' dot. For example, in a comma culture 1,5 becomes 1.5.
                        If IsNumeric(valueSQL) Then
                            blnIsNumeric = True
                            '"1,53E-02"
                        Else
                            If InStr(valueSQL, ".") Then
                                ' If the text is not numeric as written, either separator is
                                ' swapped for the culture's one and the result is tested again.
                                blnIsNumeric = IsNumeric(Replace(valueSQL, ".", Mid(Format(0, "0.0"), 2, 1)))
                            End If
                            If InStr(valueSQL, ",") Then
                                blnIsNumeric = IsNumeric(Replace(valueSQL, ",", Mid(Format(0, "0.0"), 2, 1)))
                            End If
                        End If
                        If blnIsNumeric Then
                            valueSQL = Replace(valueSQL, ",", ".")
                        End If
                    End If
                    Result = Result & " = " & valueSQL
                    ' A space follows the value unless a comma comes next, so list items stay
                    ' joined as "= 1,".
                    Result = Result & IIf(Mid(Mid(p_strSQL, cnt + 1).Trim(), 1, 1) = ",", "", " ")
                    valueEqual = False
                    ' After WHERE or FROM, an "=" is copied as text, so conditions such as id=3
                    ' are left as they are.
                    If Mid(Mid(p_strSQL, cnt + 1).Trim().ToUpper(), 1, 6) = "WHERE " Or Mid(Mid(p_strSQL, cnt + 1).Trim().ToUpper(), 1, 5) = "FROM " Then
                        isSET = False
                    End If
                End If
            Else
                Result = Result & Mid(p_strSQL, cnt, 1)
            End If
        Next
        ' A statement ending in a copied "=", such as a WHERE clause "id =" with nothing after it,
        ' gets " 0" as the operand. Text still being captured when the loop ends is not added to
        ' Result.
        If Right(Result.Trim(), 1) = "=" Then Result = Result & " 0"
        p_strSQL = Result

    End Sub

    ''' <summary>
    ''' return converted string time "00:00:00" to sql statement CONVERT(datetime, '00:00:00', 108)
    ''' </summary>
    ''' <param name="strTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TransTime_toSQL(strTime As String) As String
        Dim tmpValue As String() = Strings.Split(strTime, ":")
        ' Padding the array to three elements lets missing parts be read as Nothing without an
        ' index error. Parts after the third are dropped.
        ReDim Preserve tmpValue(2)
        Dim valueNull As String = "NULL"
        ' Empty input stands for the current time.
        If strTime = "" Then
            tmpValue(0) = DateTime.Now.Hour
            tmpValue(1) = DateTime.Now.Minute
            tmpValue(2) = DateTime.Now.Second
        End If
        ' Missing seconds become 0, so "8:5" gives CONVERT(datetime, '08:05:00', 108). Right("00"
        ' & x, 2) adds the leading zeros.
        If Not IsNumeric(tmpValue(2)) Then tmpValue(2) = 0
        If IsNumeric(tmpValue(0)) And IsNumeric(tmpValue(1)) And IsNumeric(tmpValue(2)) Then
            ' Hours below 24 and minutes and seconds below 60 pass; anything else returns the
            ' unquoted word NULL for direct use in SQL.
            If CDbl(tmpValue(0)) < 24 And CDbl(tmpValue(1)) < 60 And CDbl(tmpValue(2)) < 60 Then
                valueNull = String.Format("CONVERT(datetime, '{0}:{1}:{2}', 108)", Right("00" & tmpValue(0), 2), Right("00" & tmpValue(1), 2), Right("00" & tmpValue(2), 2))
            End If
        End If
        Return valueNull
    End Function

    ''' <summary>
    ''' funkce transfrom string csv to sql statement
    ''' return date statement CONVERT(Date, '31.12.2013', 104)
    ''' </summary>
    ''' <param name="strDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TransDate_toSQL(strDate As String) As String
        ' "1.2.2013" gives CONVERT(date, '01.02.2013', 104), and empty input uses today's date. A
        ' missing year, as in "31.12", stays Nothing and fails IsNumeric, so the result is NULL.
        Dim tmpValue As String() = Strings.Split(strDate, ".")
        ReDim Preserve tmpValue(2)
        Dim valueNull As String = "NULL"
        If strDate = "" Then
            tmpValue(0) = DateAndTime.Today.Day
            tmpValue(1) = DateAndTime.Today.Month
            tmpValue(2) = DateAndTime.Today.Year
        End If
        If IsNumeric(tmpValue(0)) And IsNumeric(tmpValue(1)) And IsNumeric(tmpValue(2)) Then
            If CDbl(tmpValue(0)) <= 31 And CDbl(tmpValue(1)) <= 12 And CDbl(tmpValue(2)) <= Date.MaxValue.Year Then
                ' The year is left-padded to four digits, so "13" becomes "0013".
                valueNull = String.Format("CONVERT(date, '{0}.{1}.{2}', 104)", Right("00" & tmpValue(0), 2), Right("00" & tmpValue(1), 2), Right("0000" & tmpValue(2), 4))
            End If
        End If
        Return valueNull
    End Function
    ''' <summary>
    ''' funkce transfrom string csv to sql statement
    ''' return datetime statement CONVERT(datetime, '31.12.2013 00:00:00', 104)
    ''' </summary>
    ''' <param name="strDateTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TransDateTime_toSQL(strDateTime As String) As String
        ' The first space separates the date from the time. Either part may be missing and is then
        ' filled from today or the current time, so "1.2.2013 8:5" gives CONVERT(datetime,
        ' '01.02.2013 08:05:00', 104).
        Dim tmpDateTime As String() = Strings.Split(strDateTime, " ")
        ReDim Preserve tmpDateTime(1)
        Dim tmpValueDate As String() = Strings.Split(tmpDateTime(0), ".")
        ReDim Preserve tmpValueDate(2)
        Dim tmpValueTime As String() = Strings.Split(tmpDateTime(1), ":")
        ReDim Preserve tmpValueTime(2)
        Dim valueNull As String = "NULL"
        If tmpDateTime(0) = "" Then
            tmpValueDate(0) = DateAndTime.Today.Day
            tmpValueDate(1) = DateAndTime.Today.Month
            tmpValueDate(2) = DateAndTime.Today.Year
        End If
        If tmpDateTime(1) = "" Then
            tmpValueTime(0) = DateTime.Now.Hour
            tmpValueTime(1) = DateTime.Now.Minute
            tmpValueTime(2) = DateTime.Now.Second
        End If
        ' As in TransTime_toSQL, missing seconds default to 0.
        If Not IsNumeric(tmpValueTime(2)) Then tmpValueTime(2) = 0
        If IsNumeric(tmpValueDate(0)) And IsNumeric(tmpValueDate(1)) And IsNumeric(tmpValueDate(2)) And IsNumeric(tmpValueTime(0)) And IsNumeric(tmpValueTime(1)) And IsNumeric(tmpValueTime(2)) Then
            If CDbl(tmpValueDate(0)) <= 31 And CDbl(tmpValueDate(1)) <= 12 And CDbl(tmpValueDate(2)) <= Date.MaxValue.Year And CDbl(tmpValueTime(0)) < 24 And CDbl(tmpValueTime(1)) < 60 And CDbl(tmpValueTime(2)) < 60 Then
                valueNull = String.Format("CONVERT(datetime, '{0}.{1}.{2} {3}:{4}:{5}', 104)", Right("00" & tmpValueDate(0), 2), Right("00" & tmpValueDate(1), 2), Right("0000" & tmpValueDate(2), 4), Right("00" & tmpValueTime(0), 2), Right("00" & tmpValueTime(1), 2), Right("00" & tmpValueTime(2), 2))
            End If
        End If
        Return valueNull
    End Function

    ''' <summary>
    ''' return string without end of lines
    ''' </summary>
    ''' <param name="strText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RemoveCarriageChar(strText As String, Optional ByVal replaceWith As String = " ") As String
        strText = Replace(strText, Environment.NewLine, replaceWith)
        ' The CR+LF pair is replaced before single CR and LF, so one Windows line break becomes
        ' one replaceWith and not two.
        strText = Replace(strText, Chr(13) & Chr(10), replaceWith)
        strText = Replace(strText, Chr(13), replaceWith)
        strText = Replace(strText, Chr(10), replaceWith)
        Return strText
    End Function
    ''' <summary>
    ''' return date format for table in oracle 'to_date(''25.09.2013'',''DD.MM.YYYY'')'
    ''' </summary>
    ''' <param name="strDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TransDate_toORCL(strDate As String) As String
        Dim tmpValue As String() = Strings.Split(strDate, ".")
        ReDim Preserve tmpValue(2)
        Dim valueNull As String = "NULL"
        If strDate = "" Then
            tmpValue(0) = DateAndTime.Today.Day
            tmpValue(1) = DateAndTime.Today.Month
            tmpValue(2) = DateAndTime.Today.Year
        End If
        ' Only the first four characters of the year part are kept, so "25.09.2013 10:00" still
        ' yields year 2013.
        tmpValue(2) = Mid(tmpValue(2), 1, 4)
        If IsNumeric(tmpValue(0)) And IsNumeric(tmpValue(1)) And IsNumeric(tmpValue(2)) Then
            ' The year must lie between 1 and 2500. The result has the form
            ' to_date('25.09.2013','DD.MM.YYYY').
            If CDbl(tmpValue(0)) <= 31 And CDbl(tmpValue(1)) <= 12 And CDbl(tmpValue(2)) > 0 And CDbl(tmpValue(2)) <= 2500 Then
                valueNull = String.Format("to_date('{0}.{1}.{2}','DD.MM.YYYY')", Right("00" & tmpValue(0), 2), Right("00" & tmpValue(1), 2), Right("0000" & tmpValue(2), 4))
            End If
        End If
        Return valueNull
    End Function

    ''' <summary>
    ''' Add a space after every four characters of IBAN value
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IBANShow(ByVal Value As String) As String
        'Definuje funkci IBANShow
        Dim tmpStr = ""
        ' Existing spaces are removed first, so already grouped input is regrouped. "ABCD1234EF"
        ' becomes "ABCD 1234 EF", and a length that is a multiple of four leaves a trailing space.
        Value = Value.Replace(" ", "")
        For cnt As Integer = 1 To Len(Value)
            tmpStr = tmpStr & Mid(Value, cnt, 1)
            If cnt Mod 4 = 0 Then
                tmpStr = tmpStr & " "
            End If
        Next
        Return tmpStr
    End Function

    Public Shared Function ValidateEmails(strEmail As String) As String
        Dim tmpStr = ""
        Dim listEmail As New List(Of String)
        Dim strCheckMail As String

        ' Invalid addresses are dropped silently, because CheckEmail's error list is not passed on
        ' here.
        strCheckMail = CheckEmail(strEmail)
        If strCheckMail <> "" Then
            Dim tmpMail = Split(strCheckMail, ";")
            For cnt = 0 To tmpMail.Count - 1
                If Not listEmail.Contains(tmpMail(cnt)) Then
                    listEmail.Add(tmpMail(cnt))
                End If
            Next
        End If
        'join addresses without duplices
        For cnt As Integer = 0 To listEmail.Count - 1
            tmpStr = tmpStr & IIf(tmpStr = "", "", ";") & listEmail(cnt)
        Next
        Return tmpStr
    End Function
    ''' <summary>
    ''' validate all email if match pattern
    ''' if email not pass return to strError
    ''' </summary>
    ''' <param name="strEmail"></param>
    ''' <param name="strError"></param>
    ''' <returns>correct mail address</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckEmail(strEmail As String, Optional ByRef strError As String = "") As String
        Dim tmpStr = ""
        Dim listEmail As New List(Of String)
        'separator is ';'
        Dim arrayEmail = Split(strEmail, ";")
        For cnt As Integer = 0 To arrayEmail.Count - 1
            Dim tmpEmail = Trim(arrayEmail(cnt))
            If tmpEmail <> "" Then
                Try
                    ' The MailAddress constructor throws on malformed text. This object is only a
                    ' syntax check and is not used further.
                    Dim sndmail As New System.Net.Mail.MailAddress(tmpEmail)
                    listEmail.Add(tmpEmail)
                    tmpStr = tmpStr & IIf(tmpStr = "", "", ";") & tmpEmail
                Catch ex As Exception
                    ' strError is appended to, not reset, so a caller wanting only this call's
                    ' failures must pass an empty string. Failures are joined with ",", not ";".
                    strError = strError & If(strError = "", "", ",") & tmpEmail
                End Try
            End If
        Next
        'remove duplices
        listEmail = listEmail.Distinct().ToList()
        tmpStr = ""
        For cnt As Integer = 0 To listEmail.Count - 1
            tmpStr = tmpStr & IIf(tmpStr = "", "", ";") & listEmail(cnt)
        Next
        Return tmpStr
    End Function

    ''' <summary>
    ''' return string path with change env variables 
    ''' %LOCALAPPDATA%, %APPDATA%, %USERPROFILE%, %userprofile% and %TEMP% or %temp%
    ''' </summary>
    ''' <param name="pStrPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function PathEnviroVariables(pStrPath As String) As String
        Dim strPath As String = pStrPath
        If strPath <> "" Then
            ' String.Replace is case-sensitive, so only the listed spellings are expanded, and a
            ' form such as "%Temp%" is left unchanged.
            strPath = strPath.Replace("%LOCALAPPDATA%", Environ("LOCALAPPDATA"))
            strPath = strPath.Replace("%APPDATA%", Environ("APPDATA"))
            strPath = strPath.Replace("%USERPROFILE%", Environ("USERPROFILE"))
            strPath = strPath.Replace("%userprofile%", Environ("USERPROFILE"))
            strPath = strPath.Replace("%TEMP%", Environ("TEMP"))
            strPath = strPath.Replace("%temp%", Environ("TEMP"))
        End If
        Return strPath
    End Function

    Shared Function replaceIlegallCharFilename(pFilename As String, pReplaceBy As String) As String
        ' Splitting at every invalid file-name character and joining with pReplaceBy replaces each
        ' such character, so "a:b?.txt" with "_" gives "a_b_.txt".
        Return String.Join(pReplaceBy, pFilename.Split(System.IO.Path.GetInvalidFileNameChars()))
    End Function
    ''' <summary>
    ''' return string path with change env variables 
    ''' %LOCALAPPDATA%, %APPDATA%, %USERPROFILE%, %userprofile% and %TEMP% or %temp%
    ''' paramater pPath -> convert env variables
    ''' parameter pAddSlash = true -> add backslash to path
    ''' </summary>
    ''' <param name="pPath"></param>
    ''' <param name="pAddSlash"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function PathEnviroVariables(pPath As String, pAddSlash As Boolean) As String
        Dim strPath As String
        strPath = PathEnviroVariables(pPath)
        ' An empty path stays empty and gets no backslash.
        If pAddSlash = True Then
            If strPath <> "" Then
                'add backslash if not exists
                If Right(strPath, 1) <> "\" Then
                    strPath = strPath & "\"
                End If
            End If
        End If
        Return strPath
    End Function

    ''' <summary>
    ''' add backslash if not exists
    ''' </summary>
    ''' <param name="pPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function addSlash(pPath As String) As String
        Dim strPath As String

        strPath = pPath
        If strPath <> "" Then
            'add backslash if not exists
            If Right(strPath, 1) <> "\" Then
                strPath = strPath & "\"
            End If
        End If
        Return strPath
    End Function
    ''' <summary>
    ''' return currency
    ''' </summary>
    ''' <param name="bolSymbolOnly"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getCurrency(bolSymbolOnly As Boolean) As String
        Dim strCurrency As String
        Try
            ' The region comes from the current thread culture's name. If RegionInfo cannot be
            ' created from that name, the euro fallback below is returned.
            Dim myRegion As New System.Globalization.RegionInfo(System.Threading.Thread.CurrentThread.CurrentCulture.Name)
            If bolSymbolOnly Then
                strCurrency = myRegion.CurrencySymbol
            Else
                strCurrency = myRegion.ISOCurrencySymbol
            End If
        Catch ex As Exception
            If bolSymbolOnly Then
                strCurrency = "€"
            Else
                strCurrency = "EUR"
            End If
        End Try

        Return strCurrency
    End Function
End Class
