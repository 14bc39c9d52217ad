''' <summary>
''' Builds a read-only summary of the stored application settings as formatted label text. The
''' summary is rebuilt each time the module is shown and again after the settings dialog closes.
''' RefreshData reads My.Settings and writes the service and path values into one label. It then
''' picks a map-specific block by the Map setting and appends the delivery-note numbering block at
''' the end of the second label. FillMapDetail and the stored Logiball settings supply
''' pipe-separated field lists, which GetDetail turns into bullet lines.
''' </summary>
Public Class ucSettings
    Inherits BaseModule
    Friend Overrides Sub ShowModule(ByVal item As Object)
        MyBase.ShowModule(item)

        ' Runs after the base class has handled the item, so the labels reflect the settings at
        ' the moment the module appears.
        RefreshData()

    End Sub


    Private Sub RefreshData()

        Me.lcCaption.Text = String.Format("<size=+7>Aktuelle Einstelungen:</size>")


        With My.Settings
            Me.lcSettings1.Text = String.Format("<size=+7><b>Service :</b></size><br><br></size><size=+5><u>Fahrer</u> <br>LKV Nr.: <b>{0}</b><br>Benutzer: <b>{1}</b><br><br>Kennung: <b>{2}</b><br>ServicePath: <br><b>{3}</b><br><br><br></size><size=+7><b>Path :</b></size><br><br></size><size=+5>XOL und IKT Pfad: <br><b>{4}</b><br>Navigator POI: <br><b>{5}</b><br>Logiball: <br><b>{6}</b><br>Swiss Map: <br><b>{7}</b><br>Top 50: <br><b>{8}</b><br>", .LKWNR, .Benutzer, .Kennung, .Service, .XOLPath, .NaviPOI, .LogiballPfad, .SwissMap, .Top50Map)

            ' Only the exact string "True" shows "Ja"; any other value, including empty, shows
            ' "Nein". Each branch below appends this block as the last format argument.
            Dim mlNummer As String = String.Format("<size=+7><b>Lieferschein:</b></size><br><br></size><size=+5>Nummernkreis verwenden: <b>{0}</b><br><br>Von: <b>{1}</b><br>Bis: <b>{2}</b><br>Aktuelle Lieferscheinnummer: <b>{3}</b><br><br><br>", IIf(.Nummernkreis = "True", "Ja", "Nein"), .NummernkreisVon, .NummernkreisBis, .Last_Nr)
            Dim mlCaption As String = ""
            Dim mlSettings2 As String = ""
            Select Case My.Settings.Map
                Case "2"
                    mlCaption = "Top 50"
                    ' Only the first ";"-separated entry is displayed; an empty setting still
                    ' yields one empty element, so index 0 exists.
                    Dim myXMLKartePath() As String = .Karten.Split(";")
                    Dim myXMLKartePath2() As String = .Karten2.Split(";")

                    ' The list is passed to String.Format as a format string with no arguments, so
                    ' it comes back unchanged because the field names contain no braces.
                    Dim mlStr As String = GetDetail(String.Format(FillMapDetail))

                    ' Empty Zoom, Markierungspunkt and MarkierungFarbe fall back to 1, 5 and 1 and
                    ' are shifted to zero-based positions, e.g. Markierungspunkt "7" gives 7 - 5 =
                    ' 2.
                    Me.lcSettings2.Text = String.Format("<size=+7><b>Karten :</b></size><br><br></size><size=+5>Auswahl Map: <b>{0}</b><br><br>Map: <b>{1}</b><br>Map2: <b>{2}</b><br><br>Version: <b>{3}</b><br>Sortierung: <b>{4}</b><br>Zoomfaktor: <b>{5}</b><br>Wertzeit: <b>{6}</b><br>Markierungspunt: <b>{7}</b><br>Farbe: <b>{8}</b><br><br>Top 50 detail: <br>{9}<br><br><br></size>{10}", mlCaption, myXMLKartePath(0), myXMLKartePath2(0), .Top50Version, .Sortierung, ZoomFaktor(IIf(.Zoom = "", 1, .Zoom) - 1), .Zeit, Markierung(IIf(.Markierungspunkt = "", 5, .Markierungspunkt) - 5), Farbe(IIf(.MarkierungFarbe = "", 1, .MarkierungFarbe) - 1), mlStr, mlNummer)
                Case "3"
                    mlCaption = "Logiball"
                    Dim mlPolter As String = ""
                    Dim mlPolterDetail As String = ""


                    ' The stored Logiball lists are expected in the same "Name1|" form that
                    ' GetDetail filters on.
                    mlPolter = GetDetail(String.Format(My.Settings.LogiballPolterName))
                    mlPolterDetail = GetDetail(String.Format(My.Settings.LogiballPolterDetails))

                    mlSettings2 = String.Format("<size=+7><b>Karten :</b></size><br><br></size><size=+5>Auswahl Map: <b>{0}</b><br><br>Logiball Import Name: <b>{1}</b><br><br>Polter Name:<br>{2}<br>Polter Detail:<br>{3}<br><br><br><br></size>{4}", mlCaption, .LogiballName, mlPolter, mlPolterDetail, mlNummer)

                    Me.lcSettings2.Text = mlSettings2

                ' Covers every Map value other than "2" and "3", including an empty setting.
                Case Else
                    mlCaption = "Swiss Map"
                    mlSettings2 = GetDetail(String.Format(FillMapDetail))

                    Me.lcSettings2.Text = String.Format("<size=+7><b>Karten :</b></size><br><br></size><size=+5>Auswahl Map: <b>{0}</b><br><br>Polter Detail:<br>{1}<br><br><br><br></size>{2}", mlCaption, mlSettings2, mlNummer)
            End Select

        End With


    End Sub

    Private Sub sbEinstellungen_Click(sender As Object, e As EventArgs) Handles sbEinstellungen.Click
        Dim mdlg As New F_Settings
        mdlg.Run()
        mdlg.Dispose()
        ' Called after the dialog is disposed so that edits made in it show up immediately.
        RefreshData()
    End Sub

    ''' <summary>
    ''' Each enabled flag appends its field name with the suffix "1" and a pipe, in fixed order;
    ''' fields 0 and 7 enabled give "PID1|Länge1|".
    ''' </summary>
    Private Function FillMapDetail() As String
        Dim strFields As String = ""
        With My.Settings
            If .SwissMapField0 = "True" Then
                strFields = strFields + "PID1|"
            End If
            If .SwissMapField1 = "True" Then
                strFields = strFields + "Los1|"
            End If
            If .SwissMapField2 = "True" Then
                strFields = strFields + "PNr1|"
            End If
            If .SwissMapField3 = "True" Then
                strFields = strFields + "Liste1|"
            End If
            If .SwissMapField4 = "True" Then
                strFields = strFields + "Rest1|"
            End If
            If .SwissMapField5 = "True" Then
                strFields = strFields + "HA1|"
            End If

            If .SwissMapField6 = "True" Then
                strFields = strFields + "HS1|"
            End If

            If .SwissMapField7 = "True" Then
                strFields = strFields + "Länge1|"
            End If
            If .SwissMapField8 = "True" Then
                strFields = strFields + "Anliefernummer1|"
            End If

        End With
        Return strFields

    End Function

    ''' <summary>
    ''' Keeps only list entries ending in "1", drops that suffix, and emits one "• name" line per
    ''' kept entry, each ending in a newline. For example, "PID1|Los0|" yields a single line for
    ''' PID.
    ''' </summary>
    Private Shared Function GetDetail(ByVal text As String) As String
        Dim strResult As String = ""
        Dim strNames As String = ""
        If text <> "" Then

            Dim strList() As String = Split(text, "|")

            For i = 0 To strList.Count - 1
                If Right(strList(i), 1) = "1" Then
                    strNames = strNames + Left(strList(i), strList(i).Length - 1) + ","
                End If
            Next
            ' Returns early when nothing matched, since trimming the trailing comma from an empty
            ' string would fail.
            If strNames = "" Then Return strResult
            strNames = strNames.Substring(0, strNames.Length - 1)

            Dim output() As String = strNames.Split(",")
            Dim partOutput As String = String.Empty
            For Each part As String In output
                partOutput += String.Format("• {0}" & vbNewLine, part.Trim())
            Next

            strResult = partOutput
        End If
        Return strResult
    End Function

End Class
