' Shows the details of one Polter: ShowModule points at the disposition XML file beside the
' application, then RefreshDetail finds the matching row and writes two formatted text blocks, or
' a "Keine Polter" notice if nothing matches.
Imports PelviRio.CommonEnum
Imports IxreTro.C_DataSet
Public Class ucDetailPolter
    Dim XML_File As String
    Friend Overrides Sub ShowModule(ByVal item As Object)
        MyBase.ShowModule(item)
        ' This must be set before RefreshDetail runs, because RefreshDetail reads XML_File when it
        ' loads the data.
        XML_File = (Application.StartupPath.ToString & "\Data_DispTrans.xml")
        RefreshDetail(item)
    End Sub
    Private Sub RefreshDetail(ByVal PID As String)
        Dim ds As New DataSet
        Dim PolterDetail As DataRow = Nothing
        LoadDs(XML_File, ds)
        lcCaption.Text = String.Format("<size=+15><b><u>Polter Detail</u><b><size>")
        ' If the DISPOSITION table is missing, PolterDetail stays Nothing and the "Keine Polter"
        ' branch is shown.
        If ds.Tables.Contains("DISPOSITION") Then
            For i As Integer = 0 To ds.Tables("DISPOSITION").Rows.Count - 1
                ' Rows are matched on the text of PID, and the first match wins.
                If ds.Tables("DISPOSITION").Rows(i)("PID").ToString = PID Then
                    PolterDetail = ds.Tables("DISPOSITION").Rows(i)
                    Exit For
                End If
            Next
        End If
        If PolterDetail IsNot Nothing Then
            lcPolterDetail1.Text = String.Format("<br><br><size=+12>PID: <b>{0}</b>                                 <br>Polter Nr.: <b>{1}</b><br>Liste: <b>{2}</b><br>Los: <b>{3}</b><br>Auftrag: <b>{4}</b><br><br>Kubatur: <b>{5}</b> {6}<br>HA: <b>{7}</b><br>HS: <b>{8}</b><br><br>Koordinate X: <b>{9}</b><br>Koordinate Y: <b>{10}</b><br><size>", PolterDetail("PID").ToString, PolterDetail("POLTERNUMMER").ToString, PolterDetail("LISTE").ToString, PolterDetail("LOS").ToString, PolterDetail("AUFTRAG").ToString, PolterDetail("KUBATUR").ToString, PolterDetail("EINHEIT").ToString, PolterDetail("HA").ToString, PolterDetail("HS").ToString, PolterDetail("KOORDINATE_X").ToString, PolterDetail("KOORDINATE_Y").ToString)
            ' An empty VON gives an empty date. Otherwise dd.MM.yyyy is applied, which changes
            ' only formattable values such as dates; a plain string comes through as it is.
            Dim VON As String = If(PolterDetail("VON").ToString = "", "", String.Format("{0:dd.MM.yyyy}", PolterDetail("VON")))
            ' A phone stored as the text "NULL" shows blank. URGENT shows "Ja" only for the exact
            ' text "true".
            lcPolterDetail2.Text = String.Format("<br><br><size=+12>Datum: <b>{0:dd.MM.yyyy}</b><br>Sägewerk: <b>{1}</b><br>Ort: <b>{2}</b><br>Bemerkung: <b>{3}</b><br><br><br>Länge: <b>{4}</b><br>STKL: <b>{5}</b><br><br><br>Waldbesizer: <b>{6}</b><br>Telefon : <b>{7}</b><br>Urgent: <b>{8}</b><br><size>", VON, PolterDetail("ADR_SW").ToString, PolterDetail("ORT").ToString, PolterDetail("BEMERKUNG").ToString, PolterDetail("LANGE").ToString, PolterDetail("STKL").ToString, PolterDetail("ADR_WALD").ToString, IIf(PolterDetail("ADR_WALDTELEFON").ToString = "NULL", "", PolterDetail("ADR_WALDTELEFON").ToString), IIf(PolterDetail("URGENT").ToString = "true", "Ja", "Nein"))
        Else
            lcPolterDetail1.Text = String.Format("<size=+12><br><br><br>Keine Polter<size>")
            ' The second block is cleared so no details remain from an earlier Polter.
            lcPolterDetail2.Text = ""
        End If
    End Sub

    Private Sub ucDetailPolter_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
