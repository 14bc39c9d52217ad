''' <summary>
''' Tests the message boxes by answering them from a timer inside the box's own loop. The cases are
''' the large MsgBoxForm for each type, its details button that writes the long text to a file and
''' opens it, and the short box with its titles per language and its button texts taken from shared
''' fields. Results are MsgBoxResult values cast to Integer: 1 OK, 2 Cancel, 6 Yes, 7 No.
''' </summary>
Public Class MessageBoxTests
    ''' <summary>Shows a large box (zoom 160, as 004 does) of the type, answers it with press and returns result|title|icon.</summary>
    Private Shared Function Answer(typ As ucMssgBox.ucMssgBoxTyp, press As Action(Of MsgBoxForm)) As String
        Dim seen = ""
        WhenShown(Of MsgBoxForm)(Sub(f)
                                     seen = "|" & f.Text & "|" & (f.PictureEdit1.Image IsNot Nothing)
                                     press(f)
                                 End Sub)
        ' With an empty caption, the title seen is the type's own; seen also records whether the
        ' icon image is set.
        Return CInt(ucMssgBox.ucMssgBox("Meldung", "", typ, "DE", "", 160)) & seen
    End Function

    <Fact>
    Public Sub LargeBox_AnswersPerType()
        Assert.Equal("1|Fehlermeldung|True", Answer(ucMssgBox.ucMssgBoxTyp.Fehler, Sub(f) f.btn1.PerformClick()))
        Assert.Equal("1|Infomeldung|True", Answer(ucMssgBox.ucMssgBoxTyp.Info, Sub(f) f.btn1.PerformClick()))
        ' OKOnly shows no title and no icon.
        Assert.Equal("1||False", Answer(ucMssgBox.ucMssgBoxTyp.OKOnly, Sub(f) f.btn1.PerformClick()))
        Assert.Equal("6|Sicherheitsabfrage|True", Answer(ucMssgBox.ucMssgBoxTyp.Sicher, Sub(f) f.btn2.PerformClick()))
        ' Closing a Sicher box by its frame answers No.
        Assert.Equal("7|Sicherheitsabfrage|True", Answer(ucMssgBox.ucMssgBoxTyp.Sicher, Sub(f) f.Close()))
        Assert.Equal("6|Sicherheitsabfrage|True", Answer(ucMssgBox.ucMssgBoxTyp.SicherAbrech, Sub(f) f.btn3.PerformClick()))
        Assert.Equal("7|Sicherheitsabfrage|True", Answer(ucMssgBox.ucMssgBoxTyp.SicherAbrech, Sub(f) f.btn2.PerformClick()))
        ' In SicherAbrech, btn3 answers Yes, btn2 answers No, and closing by the frame answers
        ' Cancel.
        Assert.Equal("2|Sicherheitsabfrage|True", Answer(ucMssgBox.ucMssgBoxTyp.SicherAbrech, Sub(f) f.Close()))
    End Sub

    <Fact>
    Public Sub LargeBox_DetailsSavesTheLongTextAndOpensIt()
        ' The desktop's "open with" (xdg-open) stands in as a script that only notes what it is asked to open.
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, "ixretro-" & Guid.NewGuid.ToString("N"))).FullName
        ' The script appends its first argument to opened.txt, and dir goes first in PATH so this
        ' xdg-open is found before any other.
        IO.File.WriteAllText(dir & "/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & dir & "/opened.txt""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & dir & "/xdg-open").WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        WhenShown(Of MsgBoxForm)(Sub(f)
                                     f.bNotepad.PerformClick()
                                     ' bNotepad writes the long text to a file and opens it; btn1
                                     ' then closes the box.
                                     f.btn1.PerformClick()
                                 End Sub)
        ' Where opening fails, the click shows a message box: closed after 10 s, so the test fails instead of waiting.
        Dim watchdog As New Timer With {.Interval = 10000, .Enabled = True}
        AddHandler watchdog.Tick, Sub() Application.OpenForms.OfType(Of Form).Last.Close()
        ' dir is passed as filePath, so the long-text file is written there.
        ucMssgBox.ucMssgBox("Fehler", "Fehler", ucMssgBox.ucMssgBoxTyp.Fehler, "DE", dir, 100, "Fehlerbeschreibung")
        watchdog.Dispose()
        ' PATH is restored as soon as the box returns.
        Environment.SetEnvironmentVariable("PATH", path)
        Dim until = Now.AddSeconds(10)
        ' The opener may finish after the click, so the file is polled for up to 10 s.
        Do Until IO.File.Exists(dir & "/opened.txt") OrElse Now > until : Threading.Thread.Sleep(100) : Loop
        Dim opened = IO.File.ReadAllText(dir & "/opened.txt").Trim
        ' The opened path must be an Err_ text file in dir that holds exactly the long text.
        Assert.Matches("^" & dir & "/Err_.*\.txt$", opened)
        Assert.Equal("Fehlerbeschreibung", IO.File.ReadAllText(opened).Trim)
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ShortBox_TitlesPerTypeAndOwnButtonTexts()
        Dim titles As New List(Of String)
        For Each typ In {ucMssgBox.ucMssgBoxTyp.Info, ucMssgBox.ucMssgBoxTyp.OKOnly}
            ' Waits for any form, since the short box is matched as a plain Form, and records its
            ' title.
            WhenShown(Of Form)(Sub(f)
                                   titles.Add(f.Text)
                                   f.Close()
                               End Sub)
            MessageBoxHelper.Show("kurz", "", typ, "GB", "")
        Next
        ' GB gives the English title for Info and no title for OKOnly.
        Assert.Equal({"Info message", ""}, titles)

        ' textYes is shared, so it holds for every later box; tests run one at a time because
        ' Drive turns off parallelization.
        MessageBoxHelper.textYes = "Jawohl"
        Dim texts = ""
        WhenShown(Of MsgBoxForm)(Sub(f)
                                     texts = f.btn2.Text & "," & f.btn1.Text
                                     f.btn2.PerformClick()
                                 End Sub)
        Assert.Equal(MsgBoxResult.Yes, MessageBoxHelper.Show("frage", "T", MessageBoxHelper.ucMssgBoxTyp.Sicher, "DE", "", 120))
        ' btn2 carries the Yes text and answers Yes.
        Assert.StartsWith("Jawohl,", texts)
    End Sub
End Class
