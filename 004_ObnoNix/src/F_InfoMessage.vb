Imports DevExpress.XtraEditors

''' <summary>Shows a text (the change log of a new version) until OK is clicked.</summary>
Public Class F_InfoMessage
    Inherits XtraForm
    Private txtInfo As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .WordWrap = False}
    ''' <summary>
    ''' Setting DialogResult to OK lets a click close the modal dialog without any Click handler.
    ''' </summary>
    Private bOK As New SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New()
        Text = "Versionsinformation"
        ClientSize = New Size(640, 480)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(txtInfo)
        Controls.Add(bOK)
        AcceptButton = bOK
    End Sub

    Public Sub Run(ByVal strText As String)
        ' Turning every CRLF into LF and then every LF into CRLF gives both line-ending styles the
        ' CRLF breaks the multiline TextBox shows, e.g. "a\nb\r\nc" becomes "a\r\nb\r\nc".
        txtInfo.Text = strText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        txtInfo.SelectionStart = 0
        ShowDialog()
    End Sub
End Class
