''' <summary>
''' Tests the editor controls on a shown form and checks that values set by code raise no
''' ValueChanged, while a user change committed by leaving or by a key raises it once. Host puts the
''' editor beside a button. UserEdits moves focus into the editor, runs an edit on the inner control
''' that Inner finds, and moves focus out again. The cases cover ucText with ValueCancel, ucNumber
''' formatting, ucCheckbox locking and its layout on a scaled form, ucHelp picks, and multi-line
''' ucRTF text.
''' </summary>
Public Class EditorTests
    ''' <summary>Shows the editor on a form beside a button, so focus can enter and leave it.</summary>
    Private Shared Function Host(ed As ucEditBase) As Form
        Dim f As New Form
        Dim other As New Button With {.Top = 60}
        f.Controls.AddRange({ed, other})
        f.Show()
        ' Focus starts on the button, so the editor's first Select is a real focus entry.
        other.Select()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub UserEdits(ed As ucEditBase, edit As Action)
        ed.Select()
        edit()
        ' Moving focus back to the button is what commits the edit, and DoEvents lets the focus
        ' events run before the asserts.
        ed.FindForm.Controls.OfType(Of Button).First.Select()
        Application.DoEvents()
    End Sub

    Private Shared Function Inner(Of T As Control)(ed As Control) As T
        Return ed.Controls.OfType(Of T).First
    End Function

    <Fact>
    Public Sub Text_ValueChangedOnUserCommitOnly_AndCancel()
        Dim ed As New ucText, n = 0
        AddHandler ed.ValueChanged, Sub()
                                        n += 1
                                        If ed.Value = "nein" Then ed.ValueCancel()
                                    End Sub
        Using f = Host(ed)
            ed.Value = "A"
            ed.Text = "B"
            UserEdits(ed, Sub() Inner(Of TextBox)(ed).Text = "C")
            ' Only the user edit counts: setting A through Value and B through Text beforehand
            ' raised nothing.
            Assert.Equal(1, n)
            Assert.Equal("C", ed.Value)
            ' Entering and leaving without changing the text commits nothing new.
            UserEdits(ed, Sub() Return)
            Assert.Equal(1, n)
            UserEdits(ed, Sub() Inner(Of TextBox)(ed).Text = "nein")
            Assert.Equal(2, n)
            ' The handler cancels "nein", so the count rises to 2 but Value is back at C.
            Assert.Equal("C", ed.Value)
        End Using
    End Sub

    <Fact>
    Public Sub Number_Checkbox_Help_Values()
        Dim num As New ucNumber With {.ValueDecimal = 2}, n = 0
        AddHandler num.ValueChanged, Sub() n += 1
        Using f = Host(num)
            UserEdits(num, Sub() Inner(Of TextBox)(num).Text = "12")
            ' The committed 12 is shown with two places, and Format under the current culture
            ' gives the expected text, for example 12.00 or 12,00.
            Assert.Equal(Format(12D, "0.00"), num.Value)
            Assert.Equal(1, n)
        End Using

        Dim c As New ucCheckbox, nc = 0
        AddHandler c.ValueChanged, Sub() nc += 1
        c.ValueChecked = 1
        ' Setting ValueChecked by code, here from 1, raises nothing.
        Assert.Equal(0, nc)
        c.ValueLock = True
        CallPrivate(Inner(Of CheckBox)(c), "OnClick", EventArgs.Empty)
        ' While ValueLock is set, the click leaves the box checked.
        Assert.True(c.ValueChecked)
        c.ValueLock = False
        CallPrivate(Inner(Of CheckBox)(c), "OnClick", EventArgs.Empty)
        ' Once unlocked, the click unchecks the box and raises ValueChanged exactly once.
        Assert.Equal("False|1", c.ValueChecked & "|" & nc)

        Dim h As New ucHelp, nh = 0
        AddHandler h.ValueChanged, Sub() nh += 1
        Using f = Host(h)
            h.ValueID = "4" : h.Value = "Vier"
            UserEdits(h, Sub() Return)
            ' A pick set by code before focus enters, followed by focus passing through, raises
            ' nothing.
            Assert.Equal(0, nh)
            h.Select()
            h.ValueID = "7" : h.Value = "Sieben"
            ' With focus inside, a new pick followed by Enter counts as the user's change: one
            ' ValueChanged, and the text stays read-only because ValueManual is off.
            CallPrivate(h, "ProcessCmdKey", New Message, Keys.Enter)
            Assert.Equal("1|7|Sieben", nh & "|" & h.ValueID & "|" & h.Value)
            Assert.True(Inner(Of TextBox)(h).ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub Checkbox_AlignRight_TickBoxInsideTheControlOnAScaledForm()
        ' As on 004's upgrade dialog: a form scaled to its font, the tick box right of the caption.
        Dim c As New ucCheckbox With {.Size = New Size(476, 40), .ValueAlignRight = True, .ValueCaption = "Diese Meldung nicht mehr anzeigen", .ValueZoom = 140}
        Using f As New Form
            f.SuspendLayout()
            f.AutoScaleDimensions = New SizeF(6, 13)
            f.AutoScaleMode = AutoScaleMode.Font
            f.Controls.Add(c)
            f.ResumeLayout()
            f.Show()
            Application.DoEvents()
            ' After the form scales to its font, with ValueZoom 140 and the tick box on the right,
            ' the inner CheckBox must lie inside the control; on failure the message shows both
            ' rectangles.
            Assert.True(c.ClientRectangle.Contains(Inner(Of CheckBox)(c).Bounds), c.ClientRectangle.ToString & Inner(Of CheckBox)(c).Bounds.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub RTF_MultiLineText_CommittedWhenLeft()
        Dim ed As New ucRTF, n = 0
        AddHandler ed.ValueChanged, Sub() n += 1
        Using f = Host(ed)
            UserEdits(ed, Sub()
                              Inner(Of RichTextBox)(ed).Text = "Polter 4" & vbLf & "Weg gesperrt"
                              CallPrivate(ed, "ProcessCmdKey", New Message, Keys.Enter)   ' Enter is a new line here, no commit
                              Assert.Equal(0, n)
                          End Sub)
            ' Leaving commits once, the vbLf-separated text comes back as two lines, and Value
            ' keeps it unchanged.
            Assert.Equal(1, n)
            Assert.Equal({"Polter 4", "Weg gesperrt"}, Inner(Of RichTextBox)(ed).Lines)
            Assert.Equal("Polter 4" & vbLf & "Weg gesperrt", ed.Value)
        End Using
    End Sub
End Class
