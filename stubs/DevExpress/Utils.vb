' Stand-in for DevExpress.Utils, DevExpress.Data and DevExpress.Skins (not served here): appearances, menus, images, enums.
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Class AppearanceObject
        Private _font As Font
        Private _back As Color
        Private _fore As Color
        Friend Owner As Control
        Public Sub New()
        End Sub
        Public Sub New(owner As Control)
            Me.Owner = owner
        End Sub
        Public Property BackColor2 As Color
        Public Property Image As Image
        Public ReadOnly Property Options As Object = New DxBag()
        Public ReadOnly Property TextOptions As Object = New DxBag()
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                If Owner IsNot Nothing AndAlso value IsNot Nothing Then Owner.Font = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                If Owner IsNot Nothing AndAlso value.A = 255 Then Owner.BackColor = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value
                If Owner IsNot Nothing AndAlso Not value.IsEmpty Then Owner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
    End Class

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum


    Public Enum GroupStyle
        [Default]
        Light
        Inherited
        Card
        Title
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    Public Class KeyShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut()
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    <TypeConverter(GetType(ImageCollectionStreamerConverter))>
    Public Class ImageCollectionStreamer
        Public Sub New(strip As Image)
            Me.Strip = strip
        End Sub
        Public ReadOnly Property Strip As Image
    End Class

    Public Class ImageCollectionStreamerConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            If Not TypeOf value Is Byte() Then Return MyBase.ConvertFrom(context, culture, value)
            Using m As New IO.MemoryStream(DirectCast(value, Byte()))
                Return New ImageCollectionStreamer(New Bitmap(Image.FromStream(m)))
            End Using
        End Function
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private _stream As ImageCollectionStreamer
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Images As New ImageCollectionImages()
        Public Property ImageSize As New Size(16, 16)
        Public Property ImageStream As ImageCollectionStreamer
            Get
                Return _stream
            End Get
            Set(value As ImageCollectionStreamer)
                _stream = value
                If value?.Strip Is Nothing Then Return
                Dim w = Math.Min(ImageSize.Width, value.Strip.Width)
                For x = 0 To value.Strip.Width - w Step w
                    Images.Add(DirectCast(value.Strip, Bitmap).Clone(New Rectangle(x, 0, w, Math.Min(ImageSize.Height, value.Strip.Height)), value.Strip.PixelFormat))
                Next
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ImageCollectionImages
        Inherits List(Of Image)
        Private ReadOnly _keys As New Dictionary(Of Integer, String)
        Default Public Shadows ReadOnly Property Item(index As Integer) As Image
            Get
                Return If(index >= 0 AndAlso index < Count, MyBase.Item(index), Nothing)
            End Get
        End Property
        Default Public Shadows ReadOnly Property Item(key As String) As Image
            Get
                Dim i = _keys.Where(Function(p) p.Value = key).Select(Function(p) p.Key).DefaultIfEmpty(-1).First()
                Return If(i >= 0 AndAlso i < Count, Me(i), Nothing)
            End Get
        End Property
        Public Sub SetKeyName(index As Integer, name As String)
            _keys(index) = name
        End Sub
    End Class

    Public Class SharedImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property ImageSource As New ImageCollection()
        Public Property ParentControl As Control
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FlyoutPanel
        Inherits Panel
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _owner As Control
        Public ReadOnly Property Options As Object = New DxBag()
        Public ReadOnly Property FlyoutPanelState As New FlyoutPanelState()
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        Public Sub New()
            Visible = False
            BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Property OwnerControl As Control
            Get
                Return _owner
            End Get
            Set(value As Control)
                _owner = value
            End Set
        End Property
        Public Function ShowPopup() As Boolean
            If _owner IsNot Nothing AndAlso Parent IsNot _owner Then _owner.Controls.Add(Me)
            If _owner IsNot Nothing Then Location = New Point(Math.Max((_owner.ClientSize.Width - Width) \ 2, 0), 0)
            Visible = True
            BringToFront()
            FlyoutPanelState.IsActive = True
            Return True
        End Function
        Public Function HidePopup() As Boolean
            Visible = False
            FlyoutPanelState.IsActive = False
            Return True
        End Function
    End Class

    Public Class FlyoutPanelState
        Public Property IsActive As Boolean
    End Class

    Public Class FlyoutPanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Public Property FlyoutPanel As FlyoutPanel
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class
End Namespace

Namespace DevExpress.Utils.Win
    Public Enum PopupToolWindowAnchor
        [Default]
        Top
        Left
        Right
        Bottom
        TopLeft
        TopRight
        Center
        Manual
    End Enum
End Namespace

Namespace DevExpress.Utils.Menu
    Public Class DXMenuItem
        Private ReadOnly _click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption : _click = click
        End Sub
        Public Property Caption As String
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Image As Image
        Public Event Click As EventHandler
        Public Sub PerformClick()
            _click?.Invoke(Me, EventArgs.Empty)
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Friend Overridable Function ToItem() As ToolStripItem
            Return New ToolStripMenuItem(Caption, Image, Sub() PerformClick()) With {.Enabled = Enabled}
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public Sub New()
        End Sub
        Public ReadOnly Property Items As New DXMenuItemCollection()
        Friend Overrides Function ToItem() As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, Image)
            For Each i In Items.Where(Function(x) x.Visible)
                t.DropDownItems.Add(i.ToItem())
            Next
            Return t
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem
        Friend Function ToStrip() As ContextMenuStrip
            Dim m As New ContextMenuStrip()
            For Each i In Items.Where(Function(x) x.Visible)
                If i.BeginGroup AndAlso m.Items.Count > 0 Then m.Items.Add(New ToolStripSeparator())
                m.Items.Add(i.ToItem())
            Next
            Return m
        End Function
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.Data.Filtering
    Public Enum FilterCondition
        [Default]
        Contains
        StartsWith
        [Like]
        Equals
    End Enum

    Public Enum FindPanelParserKind
        [Default]
        [And]
        [Or]
        Exact
        Mixed
    End Enum
End Namespace

Namespace DevExpress.Skins
    Public Interface ISkinProvider
        ReadOnly Property SkinName As String
    End Interface

    Public Class SkinContainer
        Public Sub New(name As String)
            SkinName = name
        End Sub
        Public ReadOnly Property SkinName As String
    End Class

    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager()
        ''' <summary>
        ''' Only these five names are listed here; DevExpress fills this list with every skin that
        ''' its loaded skin libraries register.
        ''' </summary>
        Public ReadOnly Property Skins As New List(Of SkinContainer) From {
            New SkinContainer("DevExpress Style"), New SkinContainer("Office 2010 Blue"), New SkinContainer("Office 2013"), New SkinContainer("VS2010"), New SkinContainer("Metropolis")}
        ''' <summary>
        ''' Empty here; in DevExpress this turns on skinning of form title bars and borders.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
        ''' <summary>
        ''' Empty here; in DevExpress it does the same for MDI child forms.
        ''' </summary>
        Public Shared Sub EnableMdiFormSkins()
        End Sub
    End Class

    Public Class SkinElementColor
        Public Property BackColor As Color = SystemColors.Control
        Public Property BackColor2 As Color = SystemColors.ControlLight
        Public Property ForeColor As Color = SystemColors.ControlText
    End Class

    Public Class SkinElement
        Public ReadOnly Property Color As New SkinElementColor()
        Public ReadOnly Property Properties As New Dictionary(Of String, Object)
    End Class

    Public Class Skin
        Private ReadOnly _elements As New Dictionary(Of String, SkinElement)
        Default Public ReadOnly Property Item(name As String) As SkinElement
            Get
                If Not _elements.ContainsKey(name) Then _elements(name) = New SkinElement()
                Return _elements(name)
            End Get
        End Property
        Friend Shared Function [For](store As Dictionary(Of String, Skin), provider As ISkinProvider) As Skin
            Dim name = If(provider?.SkinName, "")
            If Not store.ContainsKey(name) Then store(name) = New Skin()
            Return store(name)
        End Function
    End Class

    Public Class FormSkins
        Public Const SkinFormCaption As String = "FormCaption"
        Private Shared ReadOnly Store As New Dictionary(Of String, Skin)
        Public Shared Function GetSkin(provider As ISkinProvider) As Skin
            Return Skin.For(Store, provider)
        End Function
    End Class

    Public Class RibbonSkins
        Public Const SkinFormCaption As String = "FormCaption"
        Private Shared ReadOnly Store As New Dictionary(Of String, Skin)
        Public Shared Function GetSkin(provider As ISkinProvider) As Skin
            Return Skin.For(Store, provider)
        End Function
    End Class

    Public Class GridSkins
        Public Const SkinGridGroupRow As String = "GridGroupRow"
        Private Shared ReadOnly Store As New Dictionary(Of String, Skin)
        Public Shared Function GetSkin(provider As ISkinProvider) As Skin
            Return Skin.For(Store, provider)
        End Function
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public Class BonusSkins
        ''' <summary>
        ''' This stub only appends names to the skin list; the DevExpress call registers the bonus
        ''' skin library so that its skins can be applied.
        ''' </summary>
        Public Shared Sub Register()
            For Each n In {"Caramel", "Coffee", "Darkroom", "Foggy", "Glass Oceans", "iMaginary", "Lilian", "Liquid Sky", "London Liquid Sky", "Money Twins", "Stardust", "Summer 2008", "Valentine", "Xmas 2008 Blue"}
                If Not Skins.SkinManager.Default.Skins.Any(Function(s) s.SkinName = n) Then Skins.SkinManager.Default.Skins.Add(New Skins.SkinContainer(n))
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.TouchHelpers
    Public Class TouchKeyboardSupport
        Public Shared Property EnableTouchKeyboard As Boolean
        Public Shared Sub EnableFocusTracking()
            EnableTouchKeyboard = True
        End Sub
    End Class
End Namespace
