' Stand-in for DevExpress.XtraEditors (not served here): forms, user controls and editors on plain WinForms.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' Each editor hosts one plain WinForms control (Inner) and copies EditValue into it through
    ''' UpdateInner and back through SetValueFromInner. The _syncing flag stops the two from feeding
    ''' each other in a loop. Forms, groups, labels and buttons are the WinForms controls with
    ''' DevExpress-named settings added, many of them only stored, and no skins are drawn.
    ''' </summary>
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public Property AllowFormGlass As DefaultBoolean
        Public ReadOnly Property IconOptions As Object = New DxBag()
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class

    Public Class XtraScrollableControl
        Inherits XtraUserControl
        Public Sub New()
            AutoScroll = True
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _text As String = ""
        Private _showCaption As Boolean = True
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public Property BorderStyle As BorderStyles
        Public Property UseDisabledStatePainter As Boolean = True
        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value : MyBase.Text = If(value, _text, "")
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : MyBase.Text = If(_showCaption, _text, "")
            End Set
        End Property
    End Class

    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _visibility As SplitPanelVisibility = SplitPanelVisibility.Both
        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
        Public Sub New()
            Panel1 = New SplitGroupPanel(Me, True) : Panel2 = New SplitGroupPanel(Me, False)
            MyBase.Panel1.Controls.Add(Panel1) : MyBase.Panel2.Controls.Add(Panel2)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        ''' <summary>
        ''' This value is stored but never changes the splitter orientation, so the panels always
        ''' sit side by side; in DevExpress, False stacks them one above the other.
        ''' </summary>
        Public Property Horizontal As Boolean = True
        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value
                Panel1Collapsed = value = SplitPanelVisibility.Panel2
                Panel2Collapsed = value = SplitPanelVisibility.Panel1
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                If value > 0 Then SplitterDistance = value
            End Set
        End Property
    End Class

    Public Class SplitGroupPanel
        Inherits Panel
        Private ReadOnly _owner As SplitContainer
        Private ReadOnly _first As Boolean
        Friend Sub New(owner As SplitContainer, first As Boolean)
            _owner = owner : _first = first : Dock = DockStyle.Fill
        End Sub
        Public Property MinSize As Integer
            Get
                Return If(_first, _owner.Panel1MinSize, _owner.Panel2MinSize)
            End Get
            Set(value As Integer)
                If _first Then _owner.Panel1MinSize = value Else _owner.Panel2MinSize = value
            End Set
        End Property
        ''' <summary>
        ''' No caption header is drawn whatever this is set to, unlike the DevExpress split panel,
        ''' which shows its caption when this is True.
        ''' </summary>
        Public Property ShowCaption As Boolean
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        ''' <summary>
        ''' HTML tags are not rendered here and show up as literal text, whereas DevExpress formats
        ''' them when this is True.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property AutoSizeMode As LabelAutoSizeMode
        Public Shadows Property BorderStyle As BorderStyles
        Public Property StyleController As Object
        Public Property ToolTip As String
        Public ReadOnly Property ImageOptions As Object = New DxBag()
        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        Public ReadOnly Property ImageOptions As New ButtonImageOptions(Me)
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public Property ToolTip As String
        Public Property StyleController As Object
        ''' <summary>
        ''' The button takes focus whatever this is set to, while in DevExpress False keeps the
        ''' button from receiving focus.
        ''' </summary>
        Public Property AllowFocus As Boolean = True
        Public Property ButtonStyle As BorderStyles
        Public Property ImageLocation As ImageLocation
    End Class

    Public Class ButtonImageOptions
        Private ReadOnly _owner As ButtonBase
        Friend Sub New(owner As ButtonBase)
            _owner = owner
        End Sub
        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
            End Set
        End Property
        Public Property Location As ImageLocation
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class

    Public Class BaseEdit
        Inherits Control
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _value As Object
        Private _syncing As Boolean
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public ReadOnly Property Properties As RepositoryItem = CreateProperties()
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()
        Public Property StyleController As Object
        Public Property ToolTip As String
        Public Property MenuManager As Object
        Protected ReadOnly Inner As Control

        Public Sub New()
            Inner = CreateInner()
            Properties.OwnerEdit = Me
            If Inner IsNot Nothing Then
                Inner.Dock = DockStyle.Fill
                Controls.Add(Inner)
                AddHandler Inner.Click, Sub(s, e) OnClick(e)
                AddHandler Inner.DoubleClick, Sub(s, e) OnDoubleClick(e)
                AddHandler Inner.KeyDown, Sub(s, e) OnKeyDown(e)
                AddHandler Inner.Leave, Sub(s, e) OnLeave(e)
                AddHandler Inner.Enter, Sub(s, e) OnEnter(e)
            End If
            Size = New Size(100, 20)
            Properties.Appearance.Owner = Me
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem()
        End Function

        Protected Overridable Function CreateInner() As Control
            Return Nothing
        End Function

        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
                ApplyReadOnly()
            End Set
        End Property

        Friend Overridable Sub ApplyReadOnly()
            If Inner IsNot Nothing AndAlso Not TypeOf Inner Is TextBoxBase Then Inner.Enabled = Not Properties.ReadOnly
            If TypeOf Inner Is TextBoxBase Then DirectCast(Inner, TextBoxBase).ReadOnly = Properties.ReadOnly
        End Sub

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Equals(_value, value) Then Return
                Dim e As New ChangingEventArgs(_value, value)
                RaiseEvent EditValueChanging(Me, e)
                If e.Cancel Then ShowValue() : Return
                _value = e.NewValue
                ShowValue()
                OnEditValueChanged()
            End Set
        End Property

        Friend Sub ShowValue()
            If _syncing Then Return
            _syncing = True
            Try
                UpdateInner(_value)
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Sub SetValueFromInner(value As Object)
            If _syncing Then Return
            _syncing = True
            Try
                EditValue = value
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overridable Sub UpdateInner(value As Object)
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            Properties.RaiseEditValueChanged(Me)
        End Sub

    End Class

    Public Class TextEdit
        Inherits BaseEdit
        ''' <summary>
        ''' MaxLength and PasswordChar from Properties are not passed to this TextBox, so input is
        ''' neither capped nor hidden, unlike the DevExpress TextEdit.
        ''' </summary>
        Protected Overrides Function CreateInner() As Control
            Dim t As New TextBox()
            AddHandler t.TextChanged, Sub() SetValueFromInner(t.Text)
            Return t
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property
        Protected Overrides Sub UpdateInner(value As Object)
            Inner.Text = If(value Is Nothing OrElse IsDBNull(value), "", Properties.FormatValue(value))
        End Sub
        Public Overrides Property Text As String
            Get
                Return Inner.Text
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Only a text box is shown and Properties.Buttons are not drawn, so ButtonClick and
    ''' ButtonPressed fire through PerformClick rather than a mouse click, whereas DevExpress draws
    ''' the buttons and raises these events when they are clicked.
    ''' </summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property
        Public Sub PerformClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.OnButtonClick(Me, button)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ButtonEdit
        Public Event SelectedIndexChanged As EventHandler
        Protected ReadOnly Property Combo As ComboBox
            Get
                Return DirectCast(Inner, ComboBox)
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim c As New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
            AddHandler c.DropDown, Sub() FillItems()
            AddHandler c.SelectedIndexChanged, Sub()
                                                   If c.SelectedIndex >= 0 Then SetValueFromInner(ValueAt(c.SelectedIndex))
                                                   RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                                               End Sub
            AddHandler c.TextChanged, Sub()
                                          If c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.SelectedIndex < 0 Then SetValueFromInner(c.Text)
                                      End Sub
            Return c
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property
        Protected Overridable ReadOnly Property ItemList As IList
            Get
                Return Properties.Items
            End Get
        End Property
        Protected Overridable Function ValueAt(index As Integer) As Object
            Return ItemList(index)
        End Function
        Friend Sub FillItems()
            Dim c = Combo
            c.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            If c.Items.Count = ItemList.Count AndAlso Enumerable.Range(0, c.Items.Count).All(Function(i) c.Items(i) Is ItemList(i)) Then Return
            Dim v = EditValue
            c.Items.Clear()
            For Each o In ItemList
                c.Items.Add(o)
            Next
            UpdateInner(v)
        End Sub
        Protected Overrides Sub UpdateInner(value As Object)
            If Combo.Items.Count <> ItemList.Count Then FillItems()
            Dim i = IndexOfValue(value)
            Combo.SelectedIndex = i
            If i < 0 AndAlso Combo.DropDownStyle = ComboBoxStyle.DropDown Then Combo.Text = If(value, "").ToString()
        End Sub
        Protected Overridable Function IndexOfValue(value As Object) As Integer
            For i = 0 To ItemList.Count - 1
                If Equals(ValueAt(i), value) OrElse value IsNot Nothing AndAlso ValueAt(i)?.ToString() = value.ToString() Then Return i
            Next
            Return -1
        End Function
        Public Property SelectedIndex As Integer
            Get
                Return IndexOfValue(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < ItemList.Count, ValueAt(value), Nothing)
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, ItemList(i), Nothing)
            End Get
            Set(value As Object)
                SelectedIndex = ItemList.IndexOf(value)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return If(SelectedItem?.ToString(), If(EditValue, "").ToString())
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Item images are not drawn and the list shows each item's Description as text, while
    ''' DevExpress shows the image picked by ImageIndex next to it.
    ''' </summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemImageComboBox()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides ReadOnly Property ItemList As IList
            Get
                Return Properties.Items
            End Get
        End Property
        Protected Overrides Function ValueAt(index As Integer) As Object
            Return DirectCast(ItemList(index), ImageComboBoxItem).Value
        End Function
    End Class

    ''' <summary>
    ''' One item is picked as in a plain combo, and the CheckState of the items is never read or
    ''' set. A DevExpress CheckedComboBoxEdit lets the user tick several items and keeps their
    ''' values joined in one separated string as EditValue.
    ''' </summary>
    Public Class CheckedComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property ItemList As IList
            Get
                Return Properties.Items
            End Get
        End Property
        Protected Overrides Function ValueAt(index As Integer) As Object
            Return DirectCast(ItemList(index), CheckedListBoxItem).Value
        End Function
    End Class

    Public Class SpinEdit
        Inherits BaseEdit
        Protected Overrides Function CreateInner() As Control
            Dim n As New NumericUpDown() With {.Minimum = Decimal.MinValue, .Maximum = Decimal.MaxValue}
            AddHandler n.ValueChanged, Sub() SetValueFromInner(n.Value)
            Return n
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property
        Protected Overrides Sub UpdateInner(value As Object)
            Dim n = DirectCast(Inner, NumericUpDown)
            If Properties.MaxValue > Properties.MinValue Then n.Minimum = Properties.MinValue : n.Maximum = Properties.MaxValue
            n.DecimalPlaces = If(Properties.IsFloatValue, 2, 0)
            n.Value = Math.Min(Math.Max(Me.Value, n.Minimum), n.Maximum)
        End Sub
        Public Property Value As Decimal
            Get
                Return If(EditValue Is Nothing OrElse IsDBNull(EditValue), 0D, Convert.ToDecimal(EditValue))
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Protected Overrides Function CreateInner() As Control
            Dim c As New CheckBox()
            AddHandler c.CheckedChanged, Sub() SetValueFromInner(If(c.Checked, Properties.ValueChecked, Properties.ValueUnchecked))
            Return c
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property
        Friend Sub ShowCaption()
            Inner.Text = Properties.Caption
        End Sub
        Protected Overrides Sub UpdateInner(value As Object)
            DirectCast(Inner, CheckBox).Checked = Checked
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Checked As Boolean
            Get
                Return Equals(EditValue, Properties.ValueChecked) OrElse (TypeOf EditValue Is Boolean AndAlso CBool(EditValue))
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property
        ''' <summary>
        ''' Indeterminate is not kept: setting it gives Unchecked and reading never returns it,
        ''' unlike DevExpress, which keeps a grayed state when AllowGrayed is on.
        ''' </summary>
        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits BaseEdit
        Protected Overrides Function CreateInner() As Control
            Return New PictureBox() With {.SizeMode = PictureBoxSizeMode.Zoom}
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPictureEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property
        ''' <summary>
        ''' Clip maps to Normal and Stretch to StretchImage, while Squeeze, StretchHorizontal and
        ''' StretchVertical all fall to Zoom. No context menu is added whatever ShowMenu says,
        ''' whereas DevExpress offers cut, copy, paste, load and save commands there.
        ''' </summary>
        Protected Overrides Sub UpdateInner(value As Object)
            Dim p = DirectCast(Inner, PictureBox)
            p.SizeMode = If(Properties.SizeMode = PictureSizeMode.Clip, PictureBoxSizeMode.Normal, If(Properties.SizeMode = PictureSizeMode.Stretch, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom))
            p.Image = Image
        End Sub
        Public Property Image As Image
            Get
                If TypeOf EditValue Is Byte() Then
                    Using m As New IO.MemoryStream(DirectCast(EditValue, Byte()))
                        Return New Bitmap(Drawing.Image.FromStream(m))
                    End Using
                End If
                Return TryCast(EditValue, Image)
            End Get
            Set(value As Image)
                ' The image is stored as given even when PictureStoreMode is ByteArray, while
                ' DevExpress then keeps EditValue as the image's bytes.
                EditValue = value
            End Set
        End Property
    End Class

    Public Class TrackBarControl
        Inherits BaseEdit
        Protected Overrides Function CreateInner() As Control
            Dim t As New TrackBar() With {.TickStyle = TickStyle.BottomRight}
            AddHandler t.ValueChanged, Sub() SetValueFromInner(t.Value)
            Return t
        End Function
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTrackBar()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTrackBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTrackBar)
            End Get
        End Property
        ''' <summary>
        ''' Properties.TickStyle, ShowLabels and Labels are not applied, and the inner bar keeps the
        ''' BottomRight ticks set when it was made; DevExpress draws the labels when ShowLabels is
        ''' True.
        ''' </summary>
        Protected Overrides Sub UpdateInner(value As Object)
            Dim t = DirectCast(Inner, TrackBar)
            t.Minimum = Properties.Minimum : t.Maximum = Math.Max(Properties.Maximum, Properties.Minimum)
            t.Orientation = Properties.Orientation
            t.Value = Math.Min(Math.Max(Me.Value, t.Minimum), t.Maximum)
        End Sub
        Public Property Value As Integer
            Get
                Return If(EditValue Is Nothing OrElse IsDBNull(EditValue), 0, Convert.ToInt32(EditValue))
            End Get
            Set(value As Integer)
                EditValue = value
            End Set
        End Property
    End Class

    ''' <summary>A message box whose buttons carry the texts of Localizer.Active.</summary>
    Public Class XtraMessageBox
        Public Shared Function Show(text As String) As DialogResult
            Return Show(text, "")
        End Function
        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return Show(text, caption, MessageBoxButtons.OK, MessageBoxIcon.None)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Dim results = If(buttons = MessageBoxButtons.YesNoCancel, {DialogResult.Yes, DialogResult.No, DialogResult.Cancel},
                          If(buttons = MessageBoxButtons.YesNo, {DialogResult.Yes, DialogResult.No},
                          If(buttons = MessageBoxButtons.OKCancel, {DialogResult.OK, DialogResult.Cancel},
                          If(buttons = MessageBoxButtons.RetryCancel, {DialogResult.Retry, DialogResult.Cancel},
                          If(buttons = MessageBoxButtons.AbortRetryIgnore, {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}, {DialogResult.OK})))))
            Dim sign = If(icon = MessageBoxIcon.Error, SystemIcons.Error, If(icon = MessageBoxIcon.Question, SystemIcons.Question,
                       If(icon = MessageBoxIcon.Warning, SystemIcons.Warning, If(icon = MessageBoxIcon.Information, SystemIcons.Information, Nothing))))
            Using f As New Form With {.Text = caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                      .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim x = 16
                If sign IsNot Nothing Then f.Controls.Add(New PictureBox With {.Image = sign.ToBitmap(), .Bounds = New Rectangle(16, 16, 32, 32)}) : x = 60
                Dim label As New Label With {.Text = text, .AutoSize = True, .MaximumSize = New Size(500, 0), .Location = New Point(x, 20)}
                f.Controls.Add(label)
                Dim bs = results.Select(Function(r) New Button With {.DialogResult = r,
                    .Text = Localizer.Active.GetLocalizedString(CType([Enum].Parse(GetType(StringId), "MsgBox" & r.ToString()), StringId))}).ToList()   ' StringId MsgBoxOK for OK, ...
                bs.ForEach(Sub(b) b.Size = New Size(Math.Max(80, TextRenderer.MeasureText(b.Text, b.Font).Width + 20), 26))
                Dim top = Math.Max(label.Bottom, 48) + 16
                f.ClientSize = New Size(Math.Max(label.Right + 16, bs.Sum(Function(b) b.Width + 8) + 16), top + 38)
                Dim right = f.ClientSize.Width - 16
                For Each b In Enumerable.Reverse(bs)
                    b.Location = New Point(right - b.Width, top) : right -= b.Width + 8
                    f.Controls.Add(b)
                    If b.DialogResult = DialogResult.Cancel OrElse bs.Count = 1 Then f.CancelButton = b
                Next
                Dim def = bs(Math.Min(defaultButton \ 256, bs.Count - 1))
                f.AcceptButton = def
                AddHandler f.Shown, Sub() def.Focus()
                ' closed without a button: the last button's answer, as a box without Cancel gives no other
                AddHandler f.FormClosing, Sub() If f.DialogResult = DialogResult.None Then f.DialogResult = results.Last()
                Return f.ShowDialog()
            End Using
        End Function
    End Class

    Public Class WindowsFormsSettings
        Public Shared Property DefaultFont As Font = Control.DefaultFont
        Public Shared Property ScrollUIMode As ScrollUIMode
        Public Shared Property ColumnAutoFilterMode As ColumnAutoFilterMode
        Public Shared Property AllowPixelScrolling As DefaultBoolean
        Public Shared Property AllowAutoFilterConditionChange As DefaultBoolean
        ''' <summary>
        ''' Nothing is enabled here, so forms keep the standard Windows title bar, whereas
        ''' DevExpress draws skinned title bars after this call.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

    Public Enum ScrollUIMode
        [Default]
        Desktop
        Touch
        Fluent
    End Enum

    Public Enum ColumnAutoFilterMode
        [Default]
        Classic
        Extended
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    Public Enum FindPanelBehavior
        [Default]
        Filter
        Search
    End Enum

    Public Enum FindMode
        [Default]
        Always
        FindClick
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum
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

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Redo
        Undo
        Delete
        Ellipsis
        Combo
        DropDown
        Search
        Clear
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
        Style1
        Style2
        Style3
        Style4
        Style5
        Style6
        Style7
        Style8
        Style9
        Style10
        Style11
        Style12
        Style13
        Style14
        Style15
        Style16
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum PictureStoreMode
        [Default]
        [Object]
        ByteArray
        Image
    End Enum

    Public Enum CameraMenuItemVisibility
        [Auto]
        Always
        Never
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

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property EnableTransparency As Boolean = True
        Public Property Location As ImageLocation
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    Public Class EditorButton
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, ParamArray rest() As Object)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft
            ImageOptions = rest.OfType(Of EditorButtonImageOptions)().FirstOrDefault()
            If ImageOptions Is Nothing Then ImageOptions = New EditorButtonImageOptions() With {.Image = rest.OfType(Of Image)().FirstOrDefault()}
        End Sub
        Public Sub New(imageOptions As EditorButtonImageOptions, kind As ButtonPredefines, superTip As SuperToolTip)
            Me.ImageOptions = imageOptions : Me.Kind = kind : Me.SuperTip = superTip
        End Sub
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Tag As Object
        Public Property ToolTip As String
        Public Property SuperTip As SuperToolTip
        Public Property ImageOptions As New EditorButtonImageOptions()
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
        Public Overloads Sub AddRange(buttons() As EditorButton)
            MyBase.AddRange(buttons)
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Inherits ComboBoxItem
        Public Sub New()
            MyBase.New(Nothing)
        End Sub
        Public Sub New(description As String, value As Object)
            MyBase.New(value)
            Me.Description = description
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.New(description, value)
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ComboBoxItem
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return If(Value, "").ToString()
        End Function
    End Class

    Public Class CheckedListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, Optional description As String = Nothing, Optional checkState As CheckState = CheckState.Unchecked)
            Me.Value = value : Me.Description = description : Me.CheckState = checkState
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Overrides Function ToString() As String
            Return If(Description, If(Value, "").ToString())
        End Function
    End Class

    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, Optional caption As String = Nothing, Optional width As Integer = 20)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class Localizer
        Public Shared Property Active As Localizer = New Localizer()
        Public Overridable Function GetLocalizedString(id As StringId) As String
            Select Case id
                Case StringId.MsgBoxYes : Return "&Yes"
                Case StringId.MsgBoxNo : Return "&No"
                Case StringId.MsgBoxOK : Return "OK"
                Case StringId.MsgBoxCancel : Return "Cancel"
                Case StringId.MsgBoxAbort : Return "&Abort"
                Case StringId.MsgBoxRetry : Return "&Retry"
                Case StringId.MsgBoxIgnore : Return "&Ignore"
            End Select
            Return id.ToString()
        End Function
    End Class

    Public Enum StringId
        MsgBoxOK
        MsgBoxCancel
        MsgBoxYes
        MsgBoxNo
        MsgBoxAbort
        MsgBoxRetry
        MsgBoxIgnore
    End Enum
End Namespace
