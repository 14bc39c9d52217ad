' Stand-in for DevExpress.XtraEditors.Repository (not served here): editor settings shared by editors and grid columns.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>
    ''' Each settings object links back to at most one editor through OwnerEdit, which BaseEdit sets
    ''' when it creates its Properties, and it passes ReadOnly, Caption and EndInit changes only to
    ''' that owner. A DevExpress repository item can be shared by many editors and grid columns.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private _readOnly As Boolean
        Friend OwnerEdit As BaseEdit
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property ContextMenuStrip As ContextMenuStrip
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject()
        Public ReadOnly Property AppearanceFocused As New AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject()
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property EditFormat As New FormatInfo()
        Public ReadOnly Property Mask As Object = New DxBag()
        Public Event EditValueChanged As EventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OwnerEdit?.ApplyReadOnly()
            End Set
        End Property

        Public Overridable Function FormatValue(value As Object) As String
            If DisplayFormat.FormatString <> "" AndAlso TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(DisplayFormat.FormatString, Nothing)
            Return value.ToString()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OwnerEdit?.ShowValue()
        End Sub
        Friend Sub RaiseEditValueChanged(sender As Object)
            RaiseEvent EditValueChanged(sender, EventArgs.Empty)
        End Sub
        Friend Sub OnDoubleClick(sender As Object)
            RaiseEvent DoubleClick(sender, EventArgs.Empty)
        End Sub
        Friend Sub OnClick(sender As Object)
            RaiseEvent Click(sender, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
        Public Overloads Sub AddRange(items() As RepositoryItem)
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property MaxLength As Integer
        Public Property ValidateOnEnterKey As Boolean
        Public Property PasswordChar As Char
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection() From {New EditorButton()}
        Public Property TextEditStyle As TextEditStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Friend Sub OnButtonClick(sender As Object, Optional button As EditorButton = Nothing)
            Dim e As New ButtonPressedEventArgs(If(button, Buttons.FirstOrDefault()))
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
            OnClick(sender)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection()
        ''' <summary>
        ''' This value is not passed to the inner ComboBox, so the list uses the WinForms default
        ''' height, while DevExpress sizes its drop-down to this many rows.
        ''' </summary>
        Public Property DropDownRows As Integer = 7
        Public Sub New()
            TextEditStyle = TextEditStyles.Standard
        End Sub
    End Class

    Public Class ComboBoxItemCollection
        Inherits List(Of Object)
        Public Overloads Sub AddRange(items As IEnumerable)
            For Each o In items
                Add(o)
            Next
        End Sub
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Shadows ReadOnly Property Items As New ImageComboBoxItemCollection()
        Public Property LargeImages As Object
        Public Sub New()
            TextEditStyle = TextEditStyles.DisableTextEditor
        End Sub
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits List(Of ImageComboBoxItem)
        Public Overloads Sub AddRange(items As IEnumerable(Of ImageComboBoxItem))
            MyBase.AddRange(items)
        End Sub
        Public Overloads Sub Add(description As String, value As Object, imageIndex As Integer)
            Add(New ImageComboBoxItem(description, value, imageIndex))
        End Sub
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemComboBox
        Public Shadows ReadOnly Property Items As New List(Of CheckedListBoxItem)
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)
        Public Property DataSource As Object
        Public Property DisplayMember As String
        Public Property ValueMember As String
        Public Property ShowFooter As Boolean = True
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property IsFloatValue As Boolean = True
    End Class

    Public Class RepositoryItemPageNumberEdit
        Inherits RepositoryItemSpinEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property CheckStyle As CheckStyles
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property Images As Object
        Public Property ImageIndexChecked As Integer = -1
        Public Property ImageIndexUnchecked As Integer = -1
        Public Event CheckedChanged As EventHandler
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                TryCast(OwnerEdit, CheckEdit)?.ShowCaption()
            End Set
        End Property
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PictureStoreMode As PictureStoreMode
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property InitialImage As Image
        Public Property ZoomAccelerationFactor As Double = 1
        Public Property ShowMenu As Boolean = True
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property ShowLabels As Boolean
        Public Property TickStyle As TickStyle = TickStyle.BottomRight
        Public ReadOnly Property Labels As New TrackBarLabelCollection()
        Public ReadOnly Property LabelAppearance As New AppearanceObject()
    End Class

    Public Class TrackBarLabel
        Public Sub New()
        End Sub
        Public Property Label As String
        Public Property Value As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class TrackBarLabelCollection
        Inherits List(Of TrackBarLabel)
        Public Overloads Sub AddRange(labels() As TrackBarLabel)
            MyBase.AddRange(labels)
        End Sub
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemProgressBar
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemButtonEdit
    End Class

End Namespace
