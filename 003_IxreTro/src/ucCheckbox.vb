''' <summary>
''' Tick box with a caption. ValueNoCaption puts the caption on the box itself, ValueAlignRight
''' puts the box to the right. ValueChanged follows each click of the user.
''' </summary>
Public Class ucCheckbox
    Inherits ucEditBase

    Private WithEvents cb As New CheckBox
    Private ReadOnly tip As New ToolTip
    Private _noCaption, _alignRight As Boolean

    Public Sub New()
        SetEditor(cb)
    End Sub

    Protected Overrides Property EditText As String
        Get
            Return cb.Checked.ToString
        End Get
        Set(value As String)
            ' Both "" and any text CBool reads as False untick the box. Text CBool cannot read,
            ' such as "ja", throws.
            cb.Checked = (value <> "" AndAlso CBool(value))
        End Set
    End Property

    Public Property ValueChecked As Boolean
        Get
            Return cb.Checked
        End Get
        Set(value As Boolean)
            ' The setter goes through Value, so the new state counts as committed and raises no
            ' ValueChanged.
            Me.Value = value.ToString
        End Set
    End Property

    Public Property ValueNoCaption As Boolean
        Get
            Return _noCaption
        End Get
        Set(value As Boolean)
            _noCaption = value
            DoLayout()
        End Set
    End Property

    Public Property ValueAlignRight As Boolean
        Get
            Return _alignRight
        End Get
        Set(value As Boolean)
            _alignRight = value
            DoLayout()
        End Set
    End Property

    Public Property ValueCaptionToolTip As String
        Get
            Return tip.GetToolTip(cb)
        End Get
        Set(value As String)
            tip.SetToolTip(cb, value)
            tip.SetToolTip(lCaption, value)
        End Set
    End Property

    ''' <summary>
    ''' Each click commits at once instead of waiting for Enter or Leave. A click on a locked box,
    ''' with AutoCheck off, leaves Checked as it was, so Commit finds no change.
    ''' </summary>
    Private Sub cb_Click(sender As Object, e As EventArgs) Handles cb.Click
        Commit()
    End Sub

    Protected Overrides Sub ApplyState()
        MyBase.ApplyState()
        cb.Enabled = ValueEnabled
        ' For a non-text editor the base disables the editor when locked. This override re-enables
        ' the box from ValueEnabled and stops clicks through AutoCheck, so a locked box stays
        ' enabled but cannot be toggled.
        cb.AutoCheck = Not ValueLock
    End Sub

    Protected Overrides ReadOnly Property CaptionShown As Boolean
        Get
            Return MyBase.CaptionShown AndAlso Not _noCaption
        End Get
    End Property

    Protected Overrides Sub DoLayout()
        ' The base constructor sets Size, which runs OnResize and so DoLayout before this class's
        ' field initializers have created cb; the guard skips that early call.
        If cb Is Nothing Then Return
        ' With ValueNoCaption the caption text moves onto the box, and CaptionShown hides the
        ' separate label.
        cb.Text = If(_noCaption, ValueCaption, "")
        cb.CheckAlign = If(_alignRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        MyBase.DoLayout()
    End Sub
End Class
