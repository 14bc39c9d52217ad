''' <summary>
''' A modal replacement for MsgBox whose style flags are read bit by bit in Action, reduced to one
''' of four layouts (error, info, yes/no, yes/no/cancel). Action then sets the icon, button captions
''' and default button, scales fonts, and blocks in ShowDialog. The button handlers or FormClosed
''' store the answer in _retAction, which Action returns once the dialog closes. Paint re-sizes and
''' centres the visible buttons on each repaint. An optional button writes the message to a
''' timestamped text file and opens it in an editor.
''' </summary>
Public Class MsgBoxForm

    Public Enum MsgBoxTyp
        Fehler = &H10
        Info = &H40
        Sicher = &H4
        SicherAbrech = &H3
    End Enum

    Private _ActiveButton As Integer        '1 bis 3
    ''' <summary>
    ''' Stays 0 until a button click or FormClosed stores a MsgBoxResult; Action returns it after
    ''' ShowDialog.
    ''' </summary>
    Private _retAction As Integer
    Private _FilePath As String
    ''' <summary>
    ''' Reduced type: exactly one of the four enum members, chosen in Action and used by Paint and
    ''' the click handlers.
    ''' </summary>
    Private _Typ As MsgBoxTyp
    ''' <summary>
    ''' Zoom in percent: 100 keeps the 8.25 pt base size, and 0 makes ApplyZoom skip all scaling.
    ''' </summary>
    Private _ValueZoom As Integer
    Private _LongText As String
    Private _textYes As String = ""
    Private _textNo As String = ""
    Private _textOK As String = ""
    Private _textCancel As String = ""

    ''' <summary>
    ''' The four captions are only stored here; Action puts them on the buttons to suit the chosen
    ''' type.
    ''' </summary>
    Public Sub New(ByVal textYes As String, ByVal textNo As String, ByVal textOK As String, ByVal textCancel As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        _textYes = textYes
        _textNo = textNo
        _textOK = textOK
        _textCancel = textCancel
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String) As MsgBoxResult
        ' Defaults: no file path, so the Notepad button is hidden, and 100 % zoom.
        Return Action(text, Typ, Title, "", 100)
    End Function
    Public Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String, ByVal FilePath As String, ByVal ValueZoom As Integer) As MsgBoxResult
        Return Action(text, Typ, Title, FilePath, ValueZoom, "")
    End Function
    Public Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String, ByVal FilePath As String, ByVal ValueZoom As Integer, ByVal LongText As String) As MsgBoxResult
        _ValueZoom = ValueZoom
        _LongText = LongText

        ' With a path, the button stays visible and bNotepad_Click writes its file into that
        ' folder.
        If FilePath = "" Then
            bNotepad.Visible = False
        Else
            _FilePath = FilePath
        End If

        Dim binval As String
        binval = Convert.ToString(Typ, 2)

        ' Bit 4 (yes/no) is checked first, so a value such as 7 is shown as yes/no. Example: 4 is
        ' "100" in binary, and its first of the last three digits is "1".
        If Strings.Left(Strings.Right(StrDup(3, "0") & binval, 3), 1) = "1" Then
            _Typ = MsgBoxTyp.Sicher
            PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            ' Bit 256 moves focus to btn1 (No). Otherwise btn2 (Yes) gets focus. Paint draws btn2
            ' on the left.
            _ActiveButton = IIf(Strings.Left(Strings.Right(StrDup(9, "0") & binval, 9), 1) = "1", 1, 2)
            Me.btn1.Text = _textNo
            btn2.Visible = True
            Me.btn2.Text = _textYes
            btn3.Visible = False
        ElseIf Strings.Right(binval, 2) = "11" Then
            _Typ = MsgBoxTyp.SicherAbrech
            Me.PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            ' Bit 256 focuses btn2 (No) and bit 512 focuses btn1 (Cancel). Otherwise btn3 (Yes),
            ' drawn leftmost, gets focus.
            If Strings.Left(Strings.Right(StrDup(9, "0") & binval, 9), 1) = "1" Then
                _ActiveButton = 2
            ElseIf Strings.Left(Strings.Right(StrDup(10, "0") & binval, 10), 1) = "1" Then
                _ActiveButton = 1
            Else
                _ActiveButton = 3
            End If
            Me.btn1.Text = _textCancel
            btn2.Visible = True
            Me.btn2.Text = _textNo
            btn3.Visible = True
            Me.btn3.Text = _textYes

        ElseIf Strings.Left(Strings.Right(StrDup(5, "0") & binval, 5), 1) = "1" Then
            _Typ = MsgBoxTyp.Fehler
            Me.PictureEdit1.Image = SystemIcons.Error.ToBitmap
            _ActiveButton = 1
            Me.btn1.Text = _textOK
            btn2.Visible = False
            btn3.Visible = False
        Else
            _Typ = MsgBoxTyp.Info
            ' OKOnly (no 64 bit) shows no icon.
            Me.PictureEdit1.Image = If((Typ And MsgBoxTyp.Info) <> 0, SystemIcons.Information.ToBitmap, Nothing)
            _ActiveButton = 1
            Me.btn1.Text = _textOK
            btn2.Visible = False
            btn3.Visible = False
        End If

        LabelControl1.Text = text
        Me.Text = Title
        ' Must be reset before showing, since FormClosed only fills in a fallback while the value
        ' is 0.
        _retAction = 0

        ' Does text length exceed length 2000 characters?
        ' If so, expand form size
        If Len(text) > 2000 Then
            ' ApplyZoom runs next and sets Width and Height again, so this enlargement remains
            ' only when zoom is 0.
            Me.Height = 3 * Me.Height
            Me.Width = 1.2 * Me.Width
        End If

        ' Schriftgröße
        ApplyZoom()

        ' Blocks until the form closes. FormClosed has run by then, so _retAction is never 0 here.
        Call ShowDialog()

        Return _retAction

    End Function

    Private Sub MsgBoxForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When closed without a button, Sicher answers 7 (No), SicherAbrech 2 (Cancel) and every other
        ' type 1 (OK).
        If _retAction = 0 Then
            If _Typ = MsgBoxTyp.Sicher Then
                _retAction = MsgBoxResult.No
            ElseIf _Typ = MsgBoxTyp.SicherAbrech Then
                _retAction = MsgBoxResult.Cancel
            Else
                _retAction = MsgBoxResult.Ok
            End If
        End If
    End Sub

    Private Sub MsgBoxForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '
        'If I'm running on the printer, don't do the paint
        '
        If e.Graphics.RenderingOrigin.X <> 0 Or e.Graphics.RenderingOrigin.Y <> 0 Then
            Return
        End If

        'botones
        Dim H As Integer
        Dim w As Integer
        H = Me.btn1.Height
        ' Each button is as wide as its caption plus 30 px, with at least 78 px. Example: a 40 px
        ' caption gives 70, so 78 is used.
        w = e.Graphics.MeasureString(btn1.Text, Me.btn1.Font).Width + 30
        Me.btn1.Size = New Size(IIf(w < 78, 78, w), H)
        w = e.Graphics.MeasureString(btn2.Text, Me.btn2.Font).Width + 30
        Me.btn2.Size = New Size(IIf(w < 78, 78, w), H)
        w = e.Graphics.MeasureString(btn3.Text, Me.btn3.Font).Width + 30
        Me.btn3.Size = New Size(IIf(w < 78, 78, w), H)

        If _Typ = MsgBoxTyp.Sicher Then
            Dim Liwi As Integer
            ' Liwi is the whole row width with its 10 px gap, used to centre the row. Left to
            ' right the row is Yes (btn2), then No (btn1).
            Liwi = btn1.Width + btn2.Width + 10

            ' Buttons sit 3.3 button heights above the form's bottom edge. Example: height 200 and
            ' buttons of 22 give Y = 127.
            btn2.Location = New Point(Me.Width / 2 - Liwi / 2, Me.Height - 3.3 * btn1.Height)
            btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
        ElseIf _Typ = MsgBoxTyp.SicherAbrech Then
            Dim Liwi As Integer
            Liwi = btn1.Width + btn2.Width + btn3.Width + 10 + 10

            ' Left to right the row is Yes (btn3), No (btn2), Cancel (btn1), each 10 px apart.
            btn3.Location = New Point(Me.Width / 2 - Liwi / 2, Me.Height - 3.3 * btn1.Height)
            btn2.Location = New Point(btn3.Left + btn3.Width + 10, Me.Height - 3.3 * btn1.Height)
            btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
        Else
            btn1.Location = New Point(Me.Width / 2 - btn1.Width / 2, Me.Height - 3.3 * btn1.Height)
        End If

        bNotepad.Location = New Point(10, btn1.Location.Y)

        ' The message area ends above the buttons, keeping a bottom gap equal to its own top
        ' offset.
        XtraScrollableControl1.Height = btn1.Top - 2 * XtraScrollableControl1.Top


    End Sub

    Private Sub MsgBoxForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus can only be set once the form is visible, so the default button chosen in Action
        ' is focused here.
        Select Case _ActiveButton
            Case 1
                btn1.Focus()
            Case 2
                btn2.Focus()
            Case 3
                btn3.Focus()
        End Select
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ' For info and error types btn1 is the single OK button.
        Select Case _Typ
            Case MsgBoxTyp.Sicher
                _retAction = MsgBoxResult.No
            Case MsgBoxTyp.SicherAbrech
                _retAction = MsgBoxResult.Cancel
            Case Else
                _retAction = MsgBoxResult.Ok
        End Select
        Call Me.Close()
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        ' btn2 is hidden for info and error, so only these two types reach here.
        Select Case _Typ
            Case MsgBoxTyp.Sicher
                _retAction = MsgBoxResult.Yes
            Case MsgBoxTyp.SicherAbrech
                _retAction = MsgBoxResult.No
        End Select
        Call Me.Close()
    End Sub

    Private Sub bNotepad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNotepad.Click

        Dim Path, FileName As String

        Path = _FilePath

        ' The name has second precision, so two clicks within one second write the same file.
        ' StreamWriter overwrites it.
        FileName = Path & "\" & "Err_" & Application.ProductName & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
        Try
            If Dir(FileName) <> "" Then
            End If

            Dim MyStreamWriter As New System.IO.StreamWriter(FileName)
            ' The long text, when given, replaces the shown message in the file.
            MyStreamWriter.WriteLine(IIf(_LongText = "", LabelControl1.Text, _LongText))
            MyStreamWriter.Close()

            'start the ‘txt’ file with notepad
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                System.Diagnostics.Process.Start("notepad.exe", FileName)
            Else ' no Notepad outside Windows: xdg-open, with '/' in the path (Mono drops a '\' in the arguments)
                System.Diagnostics.Process.Start("xdg-open", """" & FileName.Replace("\", "/") & """")
            End If
        Catch
            MsgBox("Notepad.exe könnte nicht geöffnet werden.")
        End Try

    End Sub

    ''' <summary>
    ''' Scales fonts and button heights from _ValueZoom, then fits the form to the label within the
    ''' screen's working area.
    ''' </summary>
    Private Sub ApplyZoom()
        If _ValueZoom = 0 Then Return

        ' Size = 8.25 × (1 + 1.1 × (zoom − 100) / 100). Example: zoom 120 gives 10.065 pt. Zoom
        ' values of 9 or below give a size of zero or less, which the Font constructor rejects.
        Me.LabelControl1.Font = New System.Drawing.Font(LabelControl1.Font.Name, 8.25 * (1 + 1.1 * (_ValueZoom - 100) / (100)))
        Me.btn1.Font = New System.Drawing.Font(btn1.Font.Name, 8.25 * (1 + 1.1 * (_ValueZoom - 100) / (100)))
        Me.btn2.Font = New System.Drawing.Font(btn2.Font.Name, 8.25 * (1 + 1.1 * (_ValueZoom - 100) / (100)))
        Me.btn3.Font = New System.Drawing.Font(btn3.Font.Name, 8.25 * (1 + 1.1 * (_ValueZoom - 100) / (100)))
        Me.bNotepad.Font = New System.Drawing.Font(btn2.Font.Name, 8.25 * (1 + 1.4 * (_ValueZoom - 100) / (100)))
        ' Width goes back to 78 here, and Paint later widens it to fit the caption. Example: zoom
        ' 120 gives a height of 24.2, so 24.
        Me.btn1.Size = New System.Drawing.Size(78, 22 * (1 + 0.5 * (_ValueZoom - 100) / (100)))
        Me.btn2.Size = New System.Drawing.Size(78, 22 * (1 + 0.5 * (_ValueZoom - 100) / (100)))
        Me.btn3.Size = New System.Drawing.Size(78, 22 * (1 + 0.5 * (_ValueZoom - 100) / (100)))
        Me.bNotepad.Size = New System.Drawing.Size(80 * (1 + 0.5 * (_ValueZoom - 100) / (100)), 22 * (1 + 0.5 * (_ValueZoom - 100) / (100)))

        LabelControl1.Width = LabelControl1.Width + 1
        If LabelControl1.Width + XtraScrollableControl1.Left + 40 < Screen.PrimaryScreen.WorkingArea.Size.Width Then
            Me.Width = LabelControl1.Width + XtraScrollableControl1.Left + 40
            ' With a file path the Notepad button is shown, so the form keeps at least 270 px.
            If _FilePath <> "" Then
                If Me.Width < 260 Then
                    Me.Width = 270
                End If
            End If
        Else
            ' If the label is too wide, the form takes 80 % of the screen. Vertical autosize then
            ' wraps the text at the new label width.
            Me.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width
            LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
            LabelControl1.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width - (XtraScrollableControl1.Left + 40)
        End If

        ' Height is the label plus 5.4 button heights, capped at 90 % of the working area.
        ' Example: 100 + 5.4 × 22 gives 219.
        If LabelControl1.Height + 5.4 * btn1.Height > 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height Then
            Me.Height = 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height
        Else
            Me.Height = LabelControl1.Height + 5.4 * btn1.Height
        End If

    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        Select Case _Typ
            ' btn3 is visible only for yes/no/cancel, where it is Yes.
            Case MsgBoxTyp.SicherAbrech
                _retAction = MsgBoxResult.Yes
        End Select
        Call Me.Close()
    End Sub

    Private Sub btn1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btn1.Paint

    End Sub
End Class
