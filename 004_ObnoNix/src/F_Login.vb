Imports DevExpress.XtraSplashScreen

Public Class F_Login
    Private bolRun As Boolean
    ''' <summary>
    ''' Run shows the form modally and returns bolRun, which starts False and is set only after a
    ''' successful check in bOK_Click, so closing the dialog any other way returns False.
    ''' </summary>
    Public Function Run() As Boolean
        Me.uctPasswort.valuePasswordChar = "*"
        bolRun = False
        Me.uctUserName.Focus()
        Me.ShowDialog()
        Return bolRun
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        ' Nothing happens unless RequiredCheckDX passes for gcMain; the wait form opens before the
        ' service call and is closed on both the success and the exception path.
        If RequiredCheckDX("", gcMain) = True Then
            SplashScreenManager.ShowForm(GetType(WaitForm), True, True)
            SplashScreenManager.Default.SetWaitFormCaption("Bitte warten")
            SplashScreenManager.Default.SetWaitFormDescription(String.Format("Daten initialisieren..."))
            ' lngRes stays 0 when the call throws, so after the error box a transport failure also
            ' shows the invalid-credentials message.
            Dim lngRes As Integer = 0
            Try
                Dim strUri As String = My.Settings.Service
                Dim enaService As New ServiceModel.EndpointAddress(New Uri(strUri))
                Dim srv As New MidetorNetService.ServiceClient("BasicHttpBinding_IService", enaService)
                lngRes = srv.CheckUser(Me.uctUserName.Value, Me.uctPasswort.Value)
                SplashScreenManager.CloseForm(False)
            Catch ex As Exception
                SplashScreenManager.CloseForm(False)
                ucMssgBox("Übertragungsfehler: Service-Disp_Trans " & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler, "", "")
            End Try

            ' The Integer result is tested as a Boolean, so any nonzero value counts as accepted,
            ' and bolRun = lngRes stores it as True.
            If lngRes Then
                With My.Settings
                    .LKWNR = IIf(Me.uctLKW.Value = "", "", Me.uctLKW.Value)
                    .Benutzer = IIf(Me.uctUserName.Value = "", "", Me.uctUserName.Value)
                    .Passwort = IIf(Me.uctPasswort.Value = "", "", Me.uctPasswort.Value)
                    ' Settings are saved before Close, so by the time ShowDialog returns in Run
                    ' the credentials are persisted and bolRun is True.
                    My.Settings.Save()
                    Settings_speichern()
                    bolRun = lngRes
                    Me.Close()
                End With
            Else
                ucMssgBox("Ungültige Benutzer oder passwort.", ucMssgBoxTyp.Fehler, "", "")
                Me.uctUserName.Focus()
            End If
        End If
    End Sub
End Class
