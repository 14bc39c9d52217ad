' Stand-in for DevExpress.XtraSplashScreen and XtraWaitForm (not served here): splash and wait forms shown and closed on the calling thread.
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraWaitForm
    Public Class WaitForm
        Inherits XtraForm
        Public Sub New()
            ' The fade flags are ignored in this stub: the form simply appears and disappears,
            ' while DevExpress fades splash forms in and out when they are set.
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ShowInTaskbar = False
            TopMost = True
            StartPosition = FormStartPosition.CenterScreen
        End Sub
        Public Overridable Sub SetCaption(caption As String)
        End Sub
        Public Overridable Sub SetDescription(description As String)
        End Sub
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    Public Class DemoWaitForm
        Inherits WaitForm
        Private ReadOnly _panel As New ProgressPanel() With {.Dock = DockStyle.Fill}
        Public Sub New()
            ClientSize = New Size(260, 66)
            Controls.Add(_panel)
        End Sub
        Public Overrides Sub SetCaption(caption As String)
            _panel.Caption = caption
        End Sub
        Public Overrides Sub SetDescription(description As String)
            _panel.Description = description
        End Sub
    End Class

    Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly _caption As New Label() With {.Dock = DockStyle.Top, .Height = 22, .Font = New Font(DefaultFont.FontFamily, 10, FontStyle.Bold)}
        Private ReadOnly _description As New Label() With {.Dock = DockStyle.Top, .Height = 18}
        Private ReadOnly _bar As New ProgressBar() With {.Dock = DockStyle.Bottom, .Height = 12, .Style = ProgressBarStyle.Marquee}
        Public ReadOnly Property Appearance As New Utils.AppearanceObject(Me)
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject(_caption)
        Public ReadOnly Property AppearanceDescription As New Utils.AppearanceObject(_description)
        Public Shadows Property BorderStyle As XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' ShowCaption is stored but never read, so the caption label stays visible even when it is
        ''' False. In DevExpress, False hides the caption.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Sub New()
            Padding = New Padding(8)
            Controls.Add(_bar) : Controls.Add(_description) : Controls.Add(_caption)
        End Sub
        Public Property Caption As String
            Get
                Return _caption.Text
            End Get
            Set(value As String)
                _caption.Text = value : _caption.Refresh()
            End Set
        End Property
        Public Property Description As String
            Get
                Return _description.Text
            End Get
            Set(value As String)
                _description.Text = value : _description.Refresh()
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    Public Class SplashScreen
        Inherits XtraForm
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
        End Sub
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    Public Class SplashScreenManager
        Private Shared _default As SplashScreenManager
        Private _form As Form

        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                Return _default
            End Get
        End Property

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso Not _form.IsDisposed AndAlso _form.Visible
            End Get
        End Property

        Public Shared Sub ShowForm(formType As Type)
            ShowForm(Nothing, formType, True, True)
        End Sub

        Public Shared Sub ShowForm(formType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            ShowForm(Nothing, formType, useFadeIn, useFadeOut)
        End Sub

        ''' <summary>
        ''' Only throwExceptionIfAlreadyOpened changes behaviour here. The form shows without a
        ''' fade, and it is centred on parentForm only when that form is visible.
        ''' </summary>
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, Optional throwExceptionIfAlreadyOpened As Boolean = True)
            If _default IsNot Nothing AndAlso _default.IsSplashFormVisible Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened.")
                Return
            End If
            Show(DirectCast(Activator.CreateInstance(formType), Form), parentForm)
        End Sub

        Private Shared Sub Show(f As Form, parentForm As Form)
            _default = New SplashScreenManager() With {._form = f}
            If parentForm IsNot Nothing AndAlso parentForm.Visible Then
                f.StartPosition = FormStartPosition.Manual
                f.Location = New Point(parentForm.Left + (parentForm.Width - f.Width) \ 2, parentForm.Top + (parentForm.Height - f.Height) \ 2)
            End If
            f.Show()
            f.Refresh()
        End Sub

        Public Shared Sub CloseForm()
            CloseForm(True)
        End Sub

        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            If _default Is Nothing OrElse Not _default.IsSplashFormVisible Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form is not opened.")
                Return
            End If
            _default._form.Close()
            _default._form.Dispose()
        End Sub

        Public Shared Sub ShowDefaultWaitForm()
            ShowDefaultWaitForm(Nothing, Nothing)
        End Sub

        Public Shared Sub ShowDefaultWaitForm(caption As String, description As String)
            If _default IsNot Nothing AndAlso _default.IsSplashFormVisible Then Return
            Dim f As New XtraWaitForm.DemoWaitForm()
            f.SetCaption(If(caption, "Please Wait"))
            f.SetDescription(If(description, "Loading ..."))
            Show(f, Nothing)
        End Sub

        Public Shared Sub CloseDefaultWaitForm()
            CloseForm(False)
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            TryCast(_form, XtraWaitForm.WaitForm)?.SetCaption(caption)
            _form?.Refresh()
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            TryCast(_form, XtraWaitForm.WaitForm)?.SetDescription(description)
            _form?.Refresh()
        End Sub

        Public Sub SendCommand(cmd As [Enum], arg As Object)
            TryCast(_form, XtraWaitForm.WaitForm)?.ProcessCommand(cmd, arg)
            TryCast(_form, SplashScreen)?.ProcessCommand(cmd, arg)
        End Sub

        ''' <summary>
        ''' The options' startup delay and fade flags are dropped in this stub, so the overlay
        ''' covers the owner's client area at once. DevExpress waits for the startup delay and fades
        ''' the overlay in and out.
        ''' </summary>
        Public Shared Function ShowOverlayForm(owner As Control, Optional options As OverlayWindowOptions = Nothing) As IOverlaySplashScreenHandle
            Return New OverlayHandle(owner, If(options, New OverlayWindowOptions()))
        End Function

    End Class

    Public Interface IOverlaySplashScreenHandle
        Inherits IDisposable
        Sub Close()
    End Interface

    Public Class OverlayWindowOptions
        Public Sub New(Optional startupDelay As Integer = 0, Optional backColor As Color = Nothing, Optional opacity As Double = 0.5, Optional fadeIn As Boolean = True, Optional fadeOut As Boolean = True)
            Me.BackColor = If(backColor.IsEmpty, Color.Gray, backColor) : Me.Opacity = opacity
        End Sub
        Public Property BackColor As Color
        Public Property Opacity As Double
    End Class

    Friend Class OverlayHandle
        Implements IOverlaySplashScreenHandle
        Private ReadOnly _form As Form
        Public Sub New(owner As Control, options As OverlayWindowOptions)
            _form = New Form() With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual,
                .BackColor = options.BackColor, .Opacity = options.Opacity, .Bounds = owner.RectangleToScreen(owner.ClientRectangle), .Cursor = Cursors.WaitCursor}
            _form.Show(owner.FindForm())
            _form.Refresh()
        End Sub
        Public Sub Close() Implements IOverlaySplashScreenHandle.Close
            _form.Close()
            _form.Dispose()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class
End Namespace
