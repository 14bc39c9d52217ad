Imports System.ComponentModel

''' <summary>
''' Base of the editor controls ucText, ucNumber, ucDate, ucCheckbox, ucHelp and ucRTF: a caption
''' label (left of the editor, or above it) and one editor. A Value set by code counts as committed;
''' ValueChanged is raised only when the user commits a different value: Enter (which also moves on
''' to the next field) or leaving the editor.
''' </summary>
Public Class ucEditBase
    Inherits UserControl

    Public Event ValueChanged()

    Protected lCaption As New Label With {.TextAlign = ContentAlignment.MiddleLeft}
    Protected Editor As Control
    ''' <summary>The value before the last commit (ucText.ValueCancel goes back to it).</summary>
    Protected Previous As String = ""
    Private _committed As String = ""
    Private _zoom As Integer = 100
    Private _width, _maxLength As Integer
    Private _lock, _sizeLong, _captionOnTop As Boolean
    Private _enabled, _captionVisible, _longVisible As Boolean

    Public Sub New()
        _enabled = True : _captionVisible = True : _longVisible = True
        Controls.Add(lCaption)
        Size = New Size(250, 40)
    End Sub

    Protected Sub SetEditor(ctl As Control)
        Editor = ctl
        Controls.Add(ctl)
        ApplyState()
        DoLayout()
    End Sub

    ''' <summary>The editor's value as text, "" when empty.</summary>
    Protected Overridable Property EditText As String
        Get
            Return Editor.Text
        End Get
        Set(value As String)
            Editor.Text = value
        End Set
    End Property

    ''' <summary>What a commit compares (ucHelp: its key).</summary>
    Protected Overridable Function CommitKey() As String
        Return EditText
    End Function

    ''' <summary>Runs before a commit compares (ucNumber formats the number here).</summary>
    Protected Overridable Sub BeforeCommit()
    End Sub

    Protected Sub Commit()
        BeforeCommit()
        Dim key = CommitKey()
        If key = _committed Then Return
        Previous = _committed
        _committed = key
        RaiseEvent ValueChanged()
    End Sub

    ''' <summary>Takes the current value as committed, so no ValueChanged follows for it.</summary>
    Protected Sub MarkCommitted()
        _committed = CommitKey()
    End Sub

    ''' <summary>A Value set by code is committed (ucHelp: only in manual mode).</summary>
    Protected Overridable Sub ValueSetByCode()
        MarkCommitted()
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Value As String
        Get
            Return EditText
        End Get
        Set(value As String)
            EditText = If(value, "")
            ValueSetByCode()
        End Set
    End Property

    ' Focus on the control goes on to its editor, as .NET's UserControl does (Mono keeps it).
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        If Editor IsNot Nothing Then Editor.Focus()
    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)
        MarkCommitted()
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        Commit()
        MyBase.OnLeave(e)
    End Sub

    Private ReadOnly Property IsMultiline As Boolean
        Get
            Return TypeOf Editor Is TextBoxBase AndAlso DirectCast(Editor, TextBoxBase).Multiline
        End Get
    End Property

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso Not IsMultiline Then
            Commit()
            If ParentForm IsNot Nothing Then ParentForm.SelectNextControl(Me, True, True, True, True)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Public Property ValueCaption As String
        Get
            Return lCaption.Text
        End Get
        Set(value As String)
            lCaption.Text = value
            DoLayout()
        End Set
    End Property

    ''' <summary>Font scale in percent (100 = 8.25 pt).</summary>
    Public Property ValueZoom As Integer
        Get
            Return _zoom
        End Get
        Set(value As Integer)
            _zoom = value
            If value > 0 Then Font = New Font(Font.FontFamily, 8.25F * value / 100)
        End Set
    End Property

    ''' <summary>Read-only: the value is shown but the user can't change it.</summary>
    Public Property ValueLock As Boolean
        Get
            Return _lock
        End Get
        Set(value As Boolean)
            _lock = value
            ApplyState()
        End Set
    End Property

    Public Property ValueEnabled As Boolean
        Get
            Return _enabled
        End Get
        Set(value As Boolean)
            _enabled = value
            ApplyState()
        End Set
    End Property

    ''' <summary>Mandatory field: 004's C_Layout.RequiredCheck reports it while empty.</summary>
    Public Property ValueRequired As Boolean

    Public Property ValueCaptionVisible As Boolean
        Get
            Return _captionVisible
        End Get
        Set(value As Boolean)
            _captionVisible = value
            DoLayout()
        End Set
    End Property

    Public Property ValueCaptionOnTop As Boolean
        Get
            Return _captionOnTop
        End Get
        Set(value As Boolean)
            _captionOnTop = value
            DoLayout()
        End Set
    End Property

    ''' <summary>True: the editor takes the rest of the row; False: it is ValueWidth wide.</summary>
    Public Property ValueLongVisible As Boolean
        Get
            Return _longVisible
        End Get
        Set(value As Boolean)
            _longVisible = value
            DoLayout()
        End Set
    End Property

    ''' <summary>Editor width in pixels (0 = the rest of the row).</summary>
    Public Property ValueWidth As Integer
        Get
            Return _width
        End Get
        Set(value As Integer)
            _width = value
            DoLayout()
        End Set
    End Property

    ''' <summary>Wide editor: it takes the rest of the row whatever ValueWidth says.</summary>
    Public Property ValueSizeLong As Boolean
        Get
            Return _sizeLong
        End Get
        Set(value As Boolean)
            _sizeLong = value
            DoLayout()
        End Set
    End Property

    ''' <summary>Most characters a text editor takes (0 = no limit).</summary>
    Public Property ValueMaxLenght As Integer
        Get
            Return _maxLength
        End Get
        Set(value As Integer)
            _maxLength = value
            If TypeOf Editor Is TextBoxBase Then DirectCast(Editor, TextBoxBase).MaxLength = If(value > 0, value, Integer.MaxValue)
        End Set
    End Property

    Protected Overridable Sub ApplyState()
        If Editor Is Nothing Then Return
        If TypeOf Editor Is TextBoxBase Then
            DirectCast(Editor, TextBoxBase).ReadOnly = _lock
            Editor.Enabled = _enabled
        Else
            Editor.Enabled = _enabled AndAlso Not _lock
        End If
    End Sub

    Protected Overridable ReadOnly Property CaptionShown As Boolean
        Get
            Return _captionVisible
        End Get
    End Property

    Protected Overridable Sub DoLayout()
        If Editor Is Nothing Then Return
        Dim x = 0, y = 0
        lCaption.Visible = CaptionShown
        If CaptionShown Then
            If _captionOnTop Then
                lCaption.SetBounds(0, 0, Width, lCaption.PreferredHeight)
                y = lCaption.Height
            Else
                lCaption.SetBounds(0, 0, lCaption.PreferredWidth, Editor.PreferredSize.Height)
                x = lCaption.Width + 3
            End If
        End If
        Dim w = Math.Max(Width - x, 20)
        If Not (_longVisible Or _sizeLong) AndAlso _width > 0 Then w = Math.Min(_width, w)
        Editor.SetBounds(x, y, w, If(IsMultiline, Math.Max(Height - y, 20), Editor.PreferredSize.Height))
    End Sub

    ' The parts are placed by DoLayout on each resize; a form's auto-scaling (Mono's fonts differ) would scale them once more, out of the control.
    Protected Overrides ReadOnly Property ScaleChildren As Boolean = False

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        DoLayout()
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        DoLayout()
    End Sub
End Class
