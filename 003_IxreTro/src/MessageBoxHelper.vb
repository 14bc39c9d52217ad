' Shows modal message boxes through DevExpress. Short messages use XtraMessageBox, and long text,
' a file path or a zoom other than 100 use MsgBoxForm. Every Show overload ends in the private
' MssgBox. It hides a visible default wait form, works out the caption kind from the bits of the
' type value, fills in the button texts, shows the box, then clears the shared texts and brings
' the wait form back. Custom button texts are shared static fields, set through the write-only
' properties just before a call. For short boxes they reach the dialog by making NewLocalizerDX
' the active localizer for the call.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms

Public Class MessageBoxHelper

	''' <summary>
	''' The values are bit flags that MssgBox reads as a binary string, so they can be added
	''' together: 3 is 11, 4 is 100, 16 is 10000 and 64 is 1000000. In a confirmation, adding 256
	''' makes the second button the default and adding 512 makes the third button the default.
	''' </summary>
	Public Enum ucMssgBoxTyp
		Fehler = 16
		Info = 64
		Sicher = 4
		OKOnly = 0
		SicherAbrech = 3
	End Enum

#Region " Fenstertexte OK, Yes, No. Cancel wahlweise übergeben (ohne Parameterüberladung) "
	'Hinweis. Wenn Verwendung, zuerst setzen
	Private Shared _textYes As String = ""
	''' <summary>
	''' An empty field means not set. MssgBox fills empty fields from the active localizer and
	''' clears all four after every box, so a text you set applies to the next call only.
	''' </summary>
	Private Shared _textNo As String = ""
	Private Shared _textOK As String = ""
	Private Shared _textCancel As String = ""

	Shared WriteOnly Property textOK() As String
		Set(ByVal Value As String)
			_textOK = Value
		End Set
	End Property

	Shared WriteOnly Property textYes() As String
		Set(ByVal Value As String)
			_textYes = Value
		End Set
	End Property

	Shared WriteOnly Property textNo() As String
		Set(ByVal Value As String)
			_textNo = Value
		End Set
	End Property

	Shared WriteOnly Property textCancel() As String
		Set(ByVal Value As String)
			_textCancel = Value
		End Set
	End Property
#End Region

#Region " Überladungen "
	''' <summary>
	''' German is used for default captions and the zoom is 100, so this box takes the short path
	''' unless the text is longer than 300 characters or a file path is given.
	''' </summary>
	Public Shared Function Show(ByVal _text As String, ByVal _caption As String, _
	   ByVal _Typ As ucMssgBoxTyp, _
	   ByVal _FilePath As String) As MsgBoxResult
		'Sprache default Deutsch
		Return MssgBox(_text, _caption, _Typ, "DE", _FilePath, 100)

	End Function

	Public Shared Function Show(ByVal _text As String, ByVal _caption As String, _
	  ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, _
	  ByVal _FilePath As String) As MsgBoxResult

		Return MssgBox(_text, _caption, _Typ, _language, _FilePath, 100)

	End Function


	Public Shared Function Show(ByVal _text As String, ByVal _caption As String, _
	   ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, _
	   ByVal _FilePath As String, ByVal _zoom As Integer) As MsgBoxResult

		Return MssgBox(_text, _caption, _Typ, _language, _FilePath, _zoom)

	End Function



	''' <summary>
	''' Only MsgBoxForm receives the long text, and the short path drops it. A long text alone does
	''' not select the long path.
	''' </summary>
	Public Shared Function Show(ByVal _ShortText As String, ByVal _caption As String, _
	  ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, _
	  ByVal _FilePath As String, ByVal _zoom As Integer, _
	  ByVal _LongText As String) As MsgBoxResult

		Return MssgBox(_ShortText, _caption, _Typ, _language, _FilePath, _zoom, _LongText)

	End Function

#End Region

#Region "Private Funktionen"
	Private Shared Function MssgBox(ByVal _text As String, ByVal _caption As String, _
	  ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, _
	  ByVal _FilePath As String, ByVal _zoom As Integer) As MsgBoxResult

		Return MssgBox(_text, _caption, _Typ, _language, _FilePath, _zoom, "")

	End Function

	Private Shared Function MssgBox(ByVal _ShortText As String, ByVal _caption As String, _
		ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, _
		ByVal _FilePath As String, ByVal _zoom As Integer, _
		ByVal _LongText As String) As MsgBoxResult


		'SplashScreen schließen
		Dim SplaschScreenIsOpen As Integer = 0
		' The value -1 records that the wait form was closed, so the end of MssgBox reopens it.
		If Not DevExpress.XtraSplashScreen.SplashScreenManager.Default Is Nothing Then
			If DevExpress.XtraSplashScreen.SplashScreenManager.Default.IsSplashFormVisible Then
				DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm()
				SplaschScreenIsOpen = -1
			End If
		End If

		Dim MssgBoxResult As MsgBoxResult
		MssgBoxResult = MsgBoxResult.Ok

		'Captiontyp bestimmen
		Dim typ As String = Convert.ToString(CInt(_Typ), 2)
		Dim _captionTyp As String

		' typ holds the value in binary, and these tests read single bits counted from the
		' right. 4 and 3 give "Sicher", 16 gives "Fehler", 64 gives "Info" and anything else
		' (OKOnly) a plain box. The confirmation test runs first, so 20 (4 + 16) counts as a
		' confirmation.
		If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 3), 1) = "1" _
		   Or Microsoft.VisualBasic.Right(typ, 2) = "11" Then
			_captionTyp = "Sicher"

		ElseIf Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 5), 1) = "1" Then
			_captionTyp = "Fehler"
		ElseIf Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 7), 1) = "1" Then
			_captionTyp = "Info"
		Else
			_captionTyp = ""

		End If

		'Caption
		If _caption = "" Then _caption = GetCaption(_captionTyp, _language)


		' After these lines each button text comes from the caller or from the current localizer,
		' and both display paths receive them.
		If _textYes = "" Then _textYes = Localizer.Active.GetLocalizedString(StringId.MsgBoxYes)
		If _textNo = "" Then _textNo = Localizer.Active.GetLocalizedString(StringId.MsgBoxNo)
		If _textOK = "" Then _textOK = Localizer.Active.GetLocalizedString(StringId.MsgBoxOK)
		If _textCancel = "" Then _textCancel = Localizer.Active.GetLocalizedString(StringId.MsgBoxCancel)


		' For example, a 301-character text with no file goes to MsgBoxForm, and so does a short
		' text with zoom 120.
		If Microsoft.VisualBasic.Len(_ShortText) > 300 _
		Or _FilePath <> "" _
		Or _zoom <> 100 Then 'lange Message

			Dim wMssgBox As MsgBoxForm
			wMssgBox = New MsgBoxForm(_textYes, _textNo, _textOK, _textCancel)
			' The type is passed by its number, so any added bits such as 256 reach MsgBoxForm
			' unchanged.
			MssgBoxResult = wMssgBox.Action(_ShortText, _
				CType(_Typ, MsgBoxForm.MsgBoxTyp), _caption, _FilePath, _zoom, _
				_LongText)
			wMssgBox.Dispose()


		Else 'kurze Message

			Dim LocalizerOld As Object = Nothing
			' The old localizer is kept so it can be restored after the box closes. Meanwhile
			' NewLocalizerDX supplies the four field texts as the XtraMessageBox button captions.
			If _textOK <> "" _
			 Or _textYes <> "" _
			 Or _textNo <> "" _
			 Or _textCancel <> "" Then

				LocalizerOld = Localizer.Active

				'neu zugewiesen mit NewLocalizerDX
				Localizer.Active = New NewLocalizerDX()

			End If

			Select Case _captionTyp

				Case "Sicher"
					' Low bits 11 (SicherAbrech) give Yes/No/Cancel, and other confirmations give
					' Yes/No. For example, 515 is 1000000011, which is 10 digits with a 1 in the
					' tenth place, so Cancel is the default. 260 is 100000100, so No is the
					' default.
					If Microsoft.VisualBasic.Right(typ, 2) = "11" Then
						If Microsoft.VisualBasic.Len(typ) >= 10 _
						  AndAlso Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 10), 1) = "1" Then
							' A DialogResult is converted to MsgBoxResult by its number, which
							' matches for Yes, No, Cancel and OK.
							MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
							   MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, _
							  MessageBoxDefaultButton.Button3), MsgBoxResult)

						ElseIf Microsoft.VisualBasic.Len(typ) >= 9 _
						  AndAlso Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 9), 1) = "1" Then
							MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
							 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, _
							 MessageBoxDefaultButton.Button2), MsgBoxResult)

						Else
							MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
							MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, _
							MessageBoxDefaultButton.Button1), MsgBoxResult)

						End If

					Else
						If Microsoft.VisualBasic.Len(typ) >= 9 _
							AndAlso Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(typ, 9), 1) = "1" Then
							MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
							MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
							MessageBoxDefaultButton.Button2), MsgBoxResult)
						Else
							MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
							MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
							MessageBoxDefaultButton.Button1), MsgBoxResult)

						End If

					End If


				Case "Fehler"
					MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
					  MessageBoxButtons.OK, MessageBoxIcon.Error), MsgBoxResult)

				Case "Info"
					MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption, _
					  MessageBoxButtons.OK, MessageBoxIcon.Information), MsgBoxResult)

				Case Else

					' An empty caption here means the kind was plain and the caller gave no
					' caption, because GetCaption returns an empty string for the plain kind.
					If _caption = "" Then
						MssgBoxResult = CType(XtraMessageBox.Show(_ShortText), MsgBoxResult)

					Else
						MssgBoxResult = CType(XtraMessageBox.Show(_ShortText, _caption), MsgBoxResult)
					End If
			End Select

			' The localizer is restored only when it was swapped, so the rest of the program sees
			' the original strings again.
			If LocalizerOld IsNot Nothing Then Localizer.Active = LocalizerOld

		End If

		' The texts are reset on both paths. If the dialog throws first, this step does not run,
		' so the custom texts stay set for the next call.
		_textOK = ""
		_textYes = ""
		_textNo = ""
		_textCancel = ""
		' The wait form is shown again only if MssgBox closed it, so callers find it as it was
		' before the box.
		If SplaschScreenIsOpen = -1 Then DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm(Nothing, Nothing)
		Return MssgBoxResult


	End Function

	'Statische Meldungstitel
	Private Shared Function GetDefTitle(ByVal LanguageTitle As String) As String()
		' The titles are returned in a fixed order: confirmation, error, info. "FR" uses the same
		' English texts as "GB", and any other code falls back to German.
		Dim value As String() = New String() {}

		Select Case LanguageTitle
			Case "DE"
				value = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
			Case "GB"
				value = New String() {"Confirmation prompt", "Error message", "Info message"}
			Case "FR"
				value = New String() {"Confirmation prompt", "Error message", "Info message"}
			Case Else
				value = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
		End Select
		Return value
	End Function

	''' <summary>
	''' The kind maps to index 0, 1 or 2 of GetDefTitle's array. Any other kind gives an empty
	''' caption.
	''' </summary>
	Private Shared Function GetCaption(ByVal _CaptionTyp As String, ByVal _languageOfCaption As String) As String

		Select Case _CaptionTyp
			Case "Sicher"
				Return GetDefTitle(_languageOfCaption)(0)
			Case "Fehler"
				Return GetDefTitle(_languageOfCaption)(1)
			Case "Info"
				Return GetDefTitle(_languageOfCaption)(2)
			Case Else
				Return ""
		End Select

	End Function

#End Region


#Region " Class NewLocalizerDX "
	''' <summary>
	''' For the four button ids it returns the shared fields, and for every other id it returns an
	''' empty string. So while it is active, other DevExpress texts come out empty.
	''' </summary>
	Private Class NewLocalizerDX
		Inherits Localizer

		Public Overrides Function GetLocalizedString(ByVal id As StringId) As String

			Select Case id
				Case StringId.MsgBoxYes
					Return MessageBoxHelper._textYes

				Case StringId.MsgBoxNo
					Return MessageBoxHelper._textNo

				Case StringId.MsgBoxCancel
					Return MessageBoxHelper._textCancel

				Case StringId.MsgBoxOK
					Return MessageBoxHelper._textOK

				Case Else
					Return ""
			End Select


		End Function

	End Class
#End Region

End Class
