''' <summary>
''' Shows a modal driver-name picker whose list comes from the pipe-separated FahrerLoginName
''' setting; on OK it stores the chosen name in FahrerLocalName and rewrites the setting with that
''' name first. Run fills the combo box, preselects the first stored name and returns True only when
''' bOK_Click accepted a non-empty name.
''' </summary>
Public Class F_LoginLocal
    Private bolRun As Boolean
    Public Function Run() As Boolean
        Dim strAllExist As String = My.Settings.FahrerLoginName
        If strAllExist <> "" Then
            Dim strAllAll() As String

            strAllAll = Split(strAllExist, "|", -1)
            Dim strfirst As String = ""
            For a = 0 To strAllAll.Count - 1
                If a = 0 Then strfirst = strAllAll(a)
                Me.cmbFahrerName.Properties.Items.Add(strAllAll(a))
            Next
            Me.cmbFahrerName.Text = strfirst
        End If

        bolRun = False
        Me.ShowDialog()
        Return bolRun
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        If Me.cmbFahrerName.Text = "" Then
            ucMssgBox("Bitte geben sie Ihren Name.", ucMssgBoxTyp.Fehler, "", "")
            Me.cmbFahrerName.Focus()
        Else
            Dim strAllFahrer As String = ""
            Dim lstAllFahrer As New List(Of String)
            lstAllFahrer.Add(Me.cmbFahrerName.Text)

            strAllFahrer = Me.cmbFahrerName.Text
            FahrerLocalName = Me.cmbFahrerName.Text

            For a = 0 To Me.cmbFahrerName.Properties.Items.Count - 1
                If Not lstAllFahrer.Contains(Me.cmbFahrerName.Properties.Items(a)) Then
                    ' The typed name stays first and duplicates are skipped, so stored "A|B" with
                    ' "B" typed becomes "B|A", and a new name "C" becomes "C|A|B".
                    strAllFahrer &= IIf(strAllFahrer = "", "", "|") & Me.cmbFahrerName.Properties.Items(a)
                    lstAllFahrer.Add(Me.cmbFahrerName.Properties.Items(a))
                End If
            Next
            My.Settings.FahrerLoginName = strAllFahrer
            My.Settings.Save()
            Settings_speichern()
            bolRun = True
            Me.Close()
        End If
    End Sub

End Class
