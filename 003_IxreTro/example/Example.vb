''' <summary>
''' Example of IxreTro: the six editor controls, a lookup (GridHelp) over a small table and a message
''' box (ucMssgBox); the values are printed. "--auto" plays a user: types into the lookup, picks and
''' answers the message box, then closes.
''' </summary>
Public Class Example
    Inherits Form

    Private ReadOnly uctName As New ucText With {.ValueCaption = "Fahrer", .ValueMaxLenght = 30, .ValueRequired = True}
    Private ReadOnly ucnMenge As New ucNumber With {.ValueCaption = "Menge (fm)", .ValueDecimal = 2, .ValueSize = 5, .ValueLongVisible = False, .ValueWidth = 220}
    Private ReadOnly ucdDatum As New ucDate With {.ValueCaption = "Abfuhrdatum", .ValueLongVisible = False, .ValueWidth = 280}
    Private ReadOnly uccDringend As New ucCheckbox With {.ValueCaption = "Dringend", .ValueNoCaption = True, .ValueAlignRight = True}
    Private ReadOnly uchLager As New ucHelp With {.ValueCaption = "Lagerplatz", .ValueRequired = True}
    Private ReadOnly ucrBemerkung As New ucRTF With {.ValueCaption = "Bemerkung"}
    Private ReadOnly bLager As New Button With {.Text = "Lager wählen ...", .AutoSize = True}
    Private ReadOnly bMeldung As New Button With {.Text = "Meldung", .AutoSize = True}
    Private ReadOnly auto As Boolean

    Shared Sub Main(args() As String)
        Application.Run(New Example(args.Contains("--auto")))
    End Sub

    Sub New(auto As Boolean)
        Me.auto = auto
        Text = "IxreTro Beispiel"
        ClientSize = New Size(640, 440)
        Dim y = 10
        For Each ed As ucEditBase In {uctName, ucnMenge, ucdDatum, uccDringend, uchLager, ucrBemerkung}
            ed.ValueZoom = 140
            ed.SetBounds(10, y, 480, If(ed Is ucrBemerkung, 120, 40))
            y += ed.Height + 8
            Controls.Add(ed)
            Dim e = ed
            AddHandler ed.ValueChanged, Sub() Console.WriteLine("ValueChanged " & e.ValueCaption & ": " & e.Value)
        Next
        bLager.Location = New Point(500, uchLager.Top)
        bMeldung.Location = New Point(10, y + 10)
        Controls.AddRange({bLager, bMeldung})
        uctName.Value = "Huber"
        ucdDatum.Value = Format(Date.Today, "dd.MM.yyyy")
        AddHandler bLager.Click, Sub() PickLager()
        AddHandler bMeldung.Click, Sub() Meldung()
    End Sub

    Private Shared Function Lager() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ID") : dt.Columns.Add("KURZ") : dt.Columns.Add("LANG")
        dt.Rows.Add("11", "Nordhang", "Polter am Forstweg 3")
        dt.Rows.Add("12", "Buchenschlag", "Wendeplatz Süd")
        dt.Rows.Add("13", "Waldlager Eck", "Zufahrt über B12")
        dt.Rows.Add("14", "Sägewerk Rampe", "Werkslager")
        Return dt
    End Function

    Private Sub PickLager()
        uchLager.Focus()
        Dim gh As New GridHelp With {.ValueMultiselect = False, .ValueCaptionbOK = "Ok", .ValueCaptionbCancel = "Abbrechen"}
        If gh.Run("DE", "Lagerplatz", uchLager.ValueID, Lager(), "", Left, Top, Height, Width, 0, 0, 140) Then
            uchLager.ValueID = gh.ValueID
            uchLager.Value = gh.Value
            Console.WriteLine("Lookup: key=" & gh.ValueID & " text=" & gh.Value & " (" & gh.ValueLong & ")")
            SendKeys.Send("{ENTER}")
        End If
    End Sub

    Private Sub Meldung()
        Dim r = ucMssgBox.ucMssgBox("Lieferung an " & uchLager.Value & " speichern?", "", ucMssgBox.ucMssgBoxTyp.Sicher, "DE", "", 140)
        Console.WriteLine("Meldung: " & r.ToString)
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        For Each ed As ucEditBase In {uctName, ucnMenge, ucdDatum, uchLager, ucrBemerkung}
            Console.WriteLine(ed.ValueCaption & " = " & ed.Value)
        Next
        Console.WriteLine("Dringend = " & uccDringend.ValueChecked & ", Lager-ID = " & uchLager.ValueID)
        MyBase.OnFormClosed(e)
    End Sub

    ''' <summary>
    ''' --auto plays the user, one step each 2 s: fills the fields, opens the lookup, clicks the row
    ''' "Waldlager Eck" and Ok, asks the question and answers with the cancel key's button, closes.
    ''' (Mono's SendKeys types nothing under Xvfb without a window manager, so clicks are played.)
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If Not auto Then Return
        Dim dialog = Function() Application.OpenForms.Cast(Of Form).Last
        Dim steps As New Queue(Of Action)({
            Sub()
                ucnMenge.Value = Format(12.5, "0.00") : uccDringend.ValueChecked = True : ucrBemerkung.Value = "Zufahrt frei"
            End Sub,
            Sub() bLager.PerformClick(),
            Sub() dialog().Controls.OfType(Of ListView).First.Items(2).Selected = True,
            Sub() dialog().AcceptButton.PerformClick(),
            Sub() bMeldung.PerformClick(),
            Sub() dialog().CancelButton.PerformClick(),
            Sub() Close()})
        Next_(steps)
    End Sub

    ''' <summary>Runs the next step from a timer of its own (Mono ticks no timer whose Tick is still open in a dialog).</summary>
    Private Shared Sub Next_(steps As Queue(Of Action))
        If steps.Count = 0 Then Return
        Dim tm As New Timer With {.Interval = 2000}
        AddHandler tm.Tick, Sub()
                                tm.Dispose()
                                Dim stp = steps.Dequeue()
                                Next_(steps)
                                stp()
                            End Sub
        tm.Start()
    End Sub
End Class
