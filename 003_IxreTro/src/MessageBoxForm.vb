' Shows a modal message dialog styled like the VB MsgBox and returns the user's choice. Action
' decodes bits of the type value into an icon, button captions and which button gets focus, then
' blocks in ShowDialog. The button handlers and FormClosed share _retAction and _Typ to produce
' the result, with a default when the window is closed without a button. An optional folder path
' enables a button that writes the message to Err.txt and opens it in Notepad.
Imports System.IO

Public Class MessageBoxForm

    Enum MsgBoxTyp
        Fehler = 16 'vbCritical
        Info = 64 'vbInformation
        Sicher = 4 'vbYesNO
        OKOnly = vbOKOnly
    End Enum

    ''' <summary>
    ''' The yes/no branch of Action keeps a value preset through ActiveButton unless bit 256 is set;
    ''' every other branch overwrites it with 1.
    ''' </summary>
    Private _ActiveButton As Integer
    WriteOnly Property ActiveButton As Integer
        Set(ByVal value As Integer)
            _ActiveButton = value
        End Set
    End Property
    ''' <summary>
    ''' Zero means no button was pressed yet; FormClosed relies on this.
    ''' </summary>
    Private _retAction As Integer
    Private _FilePath As String
    Private _Typ As MsgBoxTyp

    ''' <summary>
    ''' öffnet die Form MsgBoxForm als Modale Dialog Form
    ''' </summary>
    ''' <param name="text">Anzeige Meldungstext</param>
    ''' <param name="Typ">Meldungstyp ermittelt Stil und Bild</param>
    ''' <param name="Title">Titleraufsschrift</param>
    ''' <returns>Benutzerreaktion</returns>
    Public Function Action(ByVal text As String,
                           ByVal Typ As MsgBoxTyp, ByVal Title As String) As MsgBoxResult
        Return Action(text, Typ, Title, "")
    End Function

    Public Function Action(ByVal text As String,
                           ByVal Typ As MsgBoxTyp, ByVal Title As String, ByVal FilePath As String) As MsgBoxResult
        ' Without a folder the Notepad button is hidden, so _FilePath is never used.
        If FilePath = "" Then
            bNotepad.Visible = False
        Else
            _FilePath = FilePath
        End If
        '
        Dim TypBinary As String
        ' The type becomes a binary digit string so single bits can be tested by position.
        TypBinary = Convert.ToString(Typ - 0, 2)
        ' Tests the third digit from the right (value 4): Sicher = 4 gives "100", so this branch
        ' is taken.
        If CBool(Microsoft.VisualBasic.Left$(Microsoft.VisualBasic.Right$(TypBinary, 3), 1)) Then
            '  ja,nein
            _Typ = MsgBoxTyp.Sicher
            picInfomation.Image = Drawing.SystemIcons.Exclamation.ToBitmap()
            ' Pads to nine digits and tests the leftmost one (value 256): 260 gives "100000100",
            ' so focus goes to the first button, "Nein".
            If Microsoft.VisualBasic.Left$(Microsoft.VisualBasic.Right$(TypBinary.PadLeft(9, "0"c), 9), 1) = "1" Then
                _ActiveButton = 1
            ElseIf _ActiveButton = 0 Then
                _ActiveButton = 2
            End If
            FirstButton.Text = "Nein"
            SecondButton.Visible = True
            SecondButton.Text = "Ja"

        ElseIf Microsoft.VisualBasic.Left$(Microsoft.VisualBasic.Right$(TypBinary, 5), 1) = "1" Then
            _Typ = MsgBoxTyp.Fehler
            'Error
            picInfomation.Image = Drawing.SystemIcons.Error.ToBitmap()
            _ActiveButton = 1
            FirstButton.Text = "Ok"
            SecondButton.Visible = False

        ElseIf Microsoft.VisualBasic.Left$(Microsoft.VisualBasic.Right$(TypBinary, 7), 1) = "1" Then
            'Info
            _Typ = MsgBoxTyp.Info
            ' Reached when the value-64 digit is set: Info = 64 gives "1000000".
            picInfomation.Image = Drawing.SystemIcons.Information.ToBitmap()
            _ActiveButton = 1
            FirstButton.Text = "Ok"
            SecondButton.Visible = False
        Else
            'Nur Ok
            _Typ = MsgBoxTyp.OKOnly
            picInfomation.Image = Nothing
            _ActiveButton = 1
            FirstButton.Text = "Ok"
            SecondButton.Visible = False
        End If

        'text -> RichtextBox und Formattierung
        MessageText.Value = text
        Me.Text = Title
        ' Reset so a result left over from an earlier call on this instance cannot be returned.
        _retAction = 0
        ' Enlarges the window for very long messages.
        If Len(text) > 2000 Then
            Me.Height = 3 * Me.Height
            Me.Width = 1.2 * Me.Width
        End If
        ShowDialog()
        Return _retAction
    End Function

    ''' <summary>
    ''' Closing without a button, for example through the title bar, yields No for yes/no dialogs
    ''' and Ok otherwise.
    ''' </summary>
    Private Sub MsgBoxForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Ist Kein Button betätigt worden?
        If _retAction = 0 Then
            'Ja Rückgabewert setzen
            If _Typ = MsgBoxTyp.Sicher Then
                _retAction = MsgBoxResult.No
            Else
                _retAction = MsgBoxResult.Ok
            End If
        End If
    End Sub

    Private Sub MsgBoxForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs after the form appears, so focus follows the _ActiveButton value chosen in Action.
        Select Case _ActiveButton
            Case 2
                SecondButton.Focus()
            Case 3
                ThirdButton.Focus()
            Case Else
                FirstButton.Focus()
        End Select
    End Sub

    Private Sub FirstButton_Click(sender As Object, e As EventArgs) Handles FirstButton.Click
        ' In yes/no mode the first button is captioned "Nein".
        If _Typ = MsgBoxTyp.Sicher Then
            _retAction = MsgBoxResult.No
        Else
            _retAction = MsgBoxResult.Ok
        End If
        Me.Close()
    End Sub

    Private Sub SecondButton_Click(sender As Object, e As EventArgs) Handles SecondButton.Click
        If _Typ = MsgBoxTyp.Sicher Then
            _retAction = MsgBoxResult.Yes
        Else
            _retAction = MsgBoxResult.Ok
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves _retAction at 0, so FormClosed supplies the default result.
    ''' </summary>
    Private Sub ThirdButton_Click(sender As Object, e As EventArgs) Handles ThirdButton.Click
        Me.Close()
    End Sub

    Private Sub bNotepad_Click(sender As Object, e As EventArgs) Handles bNotepad.Click
        Dim FileName As String
        FileName = _FilePath & "\Err.txt"
        Try
            ' An existing Err.txt is deleted first.
            If Dir(FileName) <> "" Then
                My.Computer.FileSystem.DeleteFile(FileName)
            End If
            Dim File As New StreamWriter(FileName)
            File.WriteLine(MessageText.Value)
            ' Dateiobjekt schließen.
            File.Close()
            ' Quotes the path so spaces do not split the Notepad argument.
            Call System.Diagnostics.Process.Start("notepad.exe", """" & FileName & """")
        Catch
            MsgBox("Notepad.exe könnte nicht geöffnet werden.")
        End Try
    End Sub

End Class
