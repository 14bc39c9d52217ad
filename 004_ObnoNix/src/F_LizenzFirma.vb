Imports DevExpress.XtraEditors

''' <summary>Company data for a licence request (F_Settings "Lizenz anfordern").</summary>
Public Class F_LizenzFirma
    Inherits XtraForm
    Private gcMain As New GroupControl With {.Text = "Firma", .Dock = DockStyle.Fill, .ShowCaption = False}
    Private uctName As New IxreTro.ucText With {.ValueCaption = "Firma", .ValueRequired = True, .ValueMaxLenght = 100}
    Private uctStrasse As New IxreTro.ucText With {.ValueCaption = "Strasse", .ValueRequired = True, .ValueMaxLenght = 100}
    Private uctPLZ As New IxreTro.ucText With {.ValueCaption = "PLZ", .ValueRequired = True, .ValueMaxLenght = 20}
    Private uctOrt As New IxreTro.ucText With {.ValueCaption = "Ort", .ValueRequired = True, .ValueMaxLenght = 100}
    Private uctBemerkung As New IxreTro.ucText With {.ValueCaption = "Bemerkung", .ValueMaxLenght = 200}
    ''' <summary>
    ''' bOK sets no DialogResult, so OK only closes the dialog through bOK_Click. WithEvents lets
    ''' that handler attach with Handles.
    ''' </summary>
    Private WithEvents bOK As New SimpleButton With {.Text = "OK"}
    ''' <summary>
    ''' Cancel closes the dialog without any check. It is also the CancelButton, so Escape does the
    ''' same.
    ''' </summary>
    Private bAbbrechen As New SimpleButton With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Lizenz anfordern"
        ClientSize = New Size(520, 260)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False
        Dim t As Integer = 0
        ' Rows are spaced 38 px apart from y 15, so the fifth field (t = 4) sits at y 167, above
        ' the buttons at y 215. Tab order follows this list.
        For Each uc As IxreTro.ucText In {uctName, uctStrasse, uctPLZ, uctOrt, uctBemerkung}
            uc.Location = New Point(20, 15 + t * 38)
            uc.Size = New Size(480, 35)
            uc.ValueSizeLong = True
            uc.TabIndex = t
            gcMain.Controls.Add(uc)
            t += 1
        Next
        bOK.Location = New Point(380, 215) : bOK.Size = New Size(120, 30)
        bAbbrechen.Location = New Point(20, 215) : bAbbrechen.Size = New Size(120, 30)
        gcMain.Controls.AddRange({bOK, bAbbrechen})
        Controls.Add(gcMain)
        CancelButton = bAbbrechen
    End Sub

    ''' <summary>
    ''' The ByRef arguments are written back only when the dialog ends with OK. On cancel they keep
    ''' their incoming values and the result is False.
    ''' </summary>
    Public Shared Function Run(ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef Ort As String, ByRef Bemerkung As String) As Boolean
        Using f As New F_LizenzFirma
            ' Nothing becomes "": a control text of Nothing fails on Mono when the window is created
            f.uctName.Value = If(Name, "") : f.uctStrasse.Value = If(Strasse, "") : f.uctPLZ.Value = If(PLZ, "")
            f.uctOrt.Value = If(Ort, "") : f.uctBemerkung.Value = If(Bemerkung, "")
            ' Returning inside Using still disposes the form.
            If f.ShowDialog() <> DialogResult.OK Then Return False
            Name = f.uctName.Value : Strasse = f.uctStrasse.Value : PLZ = f.uctPLZ.Value
            Ort = f.uctOrt.Value : Bemerkung = f.uctBemerkung.Value
            Return True
        End Using
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        ' The required check runs against gcMain, which holds all five fields. If it fails,
        ' DialogResult stays unset and the dialog stays open.
        If C_Layout.RequiredCheckDX("", gcMain) Then DialogResult = DialogResult.OK
    End Sub
End Class
