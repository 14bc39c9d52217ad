Imports System.ComponentModel

''' <summary>
''' Modal dialog that offers a new version and reports whether the user chose to install it: Run
''' fills the text and blocks in ShowDialog, and only the OK handler installs and sets the returned
''' flag.
''' </summary>
Public Class F_UpgradeDisp
    Dim bolRun As Boolean
    Dim NewVersion As String

    Public Function Run(_NewVersion As String) As Boolean
        NewVersion = _NewVersion

        peSicher.Image = SystemIcons.Exclamation.ToBitmap()
        lcText.Text = String.Format(lcText.Text, Replace(NewVersion.Substring(NewVersion.IndexOf("_") + 1, 7), "_", "."))
        bOK.Focus()
        ShowDialog()

        ' Stays False when the dialog is closed without OK.
        Return bolRun
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        C_Upgrade.DeleteVersionLogFile()
        C_Upgrade.InstallUpdate(Me, NewVersion)
        bolRun = True

        Close()
    End Sub

    Private Sub F_UpgradeDisp_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Runs on every close, Ja or Nein alike; checked stores "0".
        My.Settings.CheckVersion = If(uccStopAutoUpdate.ValueChecked, "0", "1")
        My.Settings.Save()
        Call C_Settings.Settings_speichern()
    End Sub
End Class
