' Stand-in for DevExpress.XtraEditors (not served here): forms, user controls and editors on plain WinForms.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public Property AllowFormGlass As Utils.DefaultBoolean
        Public Property FormBorderEffect As Object
        Public Property IconOptions As Object = New DxBag()
        Public ReadOnly Property Appearance As Object = New DxBag()
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public ReadOnly Property Appearance As Object = New DxBag()
    End Class

    Public Class BaseEdit
        Inherits Control
        Private _value As Object
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As Controls.ChangingEventHandler
        Public ReadOnly Property Properties As RepositoryItem = CreateProperties()
        Public Property StyleController As Object
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public Property ToolTip As String
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property

        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem()
        End Function

        Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Equals(_value, value) Then Return
                Dim e As New Controls.ChangingEventArgs(_value, value)
                RaiseEvent EditValueChanging(Me, e)
                If e.Cancel Then Return
                _value = value
                OnEditValueChanged()
            End Set
        End Property

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property [ReadOnly] As Boolean
        Public Property AutoHeight As Boolean = True
        Public Property Name As String
        Public Property AllowFocused As Boolean = True
        Public Property BorderStyle As Controls.BorderStyles
        Public Property NullText As String
        Public Property AllowHtmlDraw As Utils.DefaultBoolean
        Public Property ContextMenuStrip As ContextMenuStrip
        Public ReadOnly Property Appearance As Object = New DxBag()
        Public ReadOnly Property AppearanceReadOnly As Object = New DxBag()
        Public ReadOnly Property AppearanceFocused As Object = New DxBag()
        Public ReadOnly Property AppearanceDisabled As Object = New DxBag()
        Public ReadOnly Property AppearanceDropDown As Object = New DxBag()
        Public ReadOnly Property DisplayFormat As Object = New DxBag()
        Public ReadOnly Property EditFormat As Object = New DxBag()
        Public Event EditValueChanged As EventHandler
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Friend Sub RaiseEditValueChanged(sender As Object)
            RaiseEvent EditValueChanged(sender, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class
    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)
End Namespace
