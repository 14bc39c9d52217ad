' Stand-in for DevExpress.XtraLayout, XtraTab and XtraNavBar (not served here): layout items place their controls, tabs and nav groups are plain containers.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraLayout
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private _root As LayoutControlGroup
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property OptionsCustomizationForm As Object = New DxBag()
        Public ReadOnly Property OptionsView As Object = New DxBag()
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        Public Property AllowCustomization As Boolean = True
        Public Sub New()
            AutoScroll = True
        End Sub
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Layout happens once, here. This differs from the DevExpress LayoutControl, which
            ' lays its items out again whenever it is resized. This stub never rearranges after
            ' EndInit.
            If _root IsNot Nothing Then _root.Arrange(Me, Point.Empty)
        End Sub
    End Class

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property Text As String
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer = 5
        Public Property AllowHotTrack As Boolean = True
        Public Property Padding As New Utils.Padding(5)
        Public Property Spacing As New Utils.Padding(0)
        Public Property Visibility As Utils.LayoutVisibility
        Friend MustOverride Sub Arrange(host As Control, origin As Point)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _label As Label
        Public Property Control As Control
        Public Property ControlAlignment As ContentAlignment
        Public Property TrimClientAreaToControl As Boolean = True
        Public ReadOnly Property ImageOptions As Object = New DxBag()
        ''' <summary>
        ''' This stub ignores Visibility, MinSize, MaxSize and SizeConstraintsType, which DevExpress
        ''' honours. An item set to Never is still placed, and the item's bounds come only from
        ''' Location, Size and Padding.
        ''' </summary>
        Friend Overrides Sub Arrange(host As Control, origin As Point)
            If Control Is Nothing Then Return
            Dim r As New Rectangle(origin.X + Location.X + Padding.Left, origin.Y + Location.Y + Padding.Top, Size.Width - Padding.Left - Padding.Right, Size.Height - Padding.Top - Padding.Bottom)
            If TextVisible AndAlso Not String.IsNullOrEmpty(Text) Then
                If _label Is Nothing Then _label = New Label() With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft} : host.Controls.Add(_label)
                _label.Text = Text
                Dim tw = If(TextSize.Width > 0, TextSize.Width, TextRenderer.MeasureText(Text, host.Font).Width)
                If TextLocation = Locations.Top Then
                    _label.Bounds = New Rectangle(r.X, r.Y, r.Width, 16)
                    r = New Rectangle(r.X, r.Y + 18, r.Width, r.Height - 18)
                Else
                    _label.Bounds = New Rectangle(r.X, r.Y, tw, Math.Min(r.Height, 20))
                    r = New Rectangle(r.X + tw + TextToControlDistance, r.Y, r.Width - tw - TextToControlDistance, r.Height)
                End If
            End If
            If Control.Parent Is Nothing Then host.Controls.Add(Control)
            Control.Bounds = New Rectangle(r.X, r.Y, Math.Max(r.Width, 10), Math.Max(Math.Min(r.Height, Math.Max(Control.Height, 20)), 10))
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Friend Overrides Sub Arrange(host As Control, origin As Point)
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Private _caption As Label
        Public ReadOnly Property Items As New LayoutItemCollection()
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property GroupStyle As GroupStyle
        Public Property LayoutMode As Utils.LayoutMode
        Friend Overrides Sub Arrange(host As Control, origin As Point)
            Dim o As New Point(origin.X + Location.X, origin.Y + Location.Y)
            If GroupBordersVisible AndAlso TextVisible AndAlso Not String.IsNullOrEmpty(Text) Then
                If _caption Is Nothing Then _caption = New Label() With {.AutoSize = False, .Font = New Font(host.Font, FontStyle.Bold)} : host.Controls.Add(_caption)
                _caption.Text = Text
                _caption.Bounds = New Rectangle(o.X + 4, o.Y + 2, Math.Max(Size.Width - 8, 10), 18)
                o.Offset(10, 22)
            End If
            For Each i In Items
                i.Arrange(host, o)
            Next
        End Sub
    End Class

    Public Class LayoutItemCollection
        Inherits List(Of BaseLayoutItem)
        Public Overloads Sub AddRange(items() As BaseLayoutItem)
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum
End Namespace

Namespace DevExpress.XtraLayout.Utils
    Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Enum LayoutMode
        Regular
        Flow
        Table
    End Enum
End Namespace

Namespace DevExpress.XtraTab
    ''' <summary>
    ''' In DevExpress, XtraTabControl and XtraTabPage are not built on the Windows Forms TabControl
    ''' and TabPage. This stub inherits from them, so the base TabPages and SelectedTab remain
    ''' reachable. HeaderLocation, HeaderOrientation and a page's Image are only stored and change
    ''' nothing on screen.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public ReadOnly Property AppearancePage As Object = New DxBag()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Property HeaderLocation As TabHeaderLocation
        Public Property HeaderOrientation As TabOrientation
        Public Shadows ReadOnly Property TabPages As New XtraTabPageCollection(Me)
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' All pages, hidden ones too (PageVisible = False only takes the header out of the TabControl).
    Public Class XtraTabPageCollection
        Implements IEnumerable(Of XtraTabPage)
        Private ReadOnly _owner As XtraTabControl
        Private ReadOnly _pages As New List(Of XtraTabPage)
        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return _pages(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _pages.Count
            End Get
        End Property
        Public Sub Add(page As XtraTabPage)
            _pages.Add(page) : page.Owner = _owner
            Show(page)
        End Sub
        Public Sub AddRange(pages() As XtraTabPage)
            For Each p In pages
                Add(p)
            Next
        End Sub
        Public Sub Remove(page As XtraTabPage)
            _pages.Remove(page) : page.Owner = Nothing
            CType(_owner, TabControl).TabPages.Remove(page)
        End Sub
        Public Function IndexOf(page As XtraTabPage) As Integer
            Return _pages.IndexOf(page)
        End Function
        ' puts the header of a visible page back in its place among the visible ones, or takes a hidden one out
        Friend Sub Show(page As XtraTabPage)
            Dim tabs = CType(_owner, TabControl).TabPages
            If Not page.PageVisible Then
                tabs.Remove(page)
            ElseIf Not tabs.Contains(page) Then
                tabs.Insert(_pages.Take(_pages.IndexOf(page)).Count(Function(p) p.PageVisible), page)
            End If
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of XtraTabPage) Implements IEnumerable(Of XtraTabPage).GetEnumerator
            Return _pages.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True
        Friend Owner As XtraTabControl
        Public ReadOnly Property Appearance As Object = New DxBag()
        Public Property Image As Image
        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                If Owner IsNot Nothing Then Owner.TabPages.Show(Me)
            End Set
        End Property
    End Class

    Public Enum TabHeaderLocation
        Top
        Left
        Right
        Bottom
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum
End Namespace

Namespace DevExpress.XtraNavBar
    ''' <summary>
    ''' This panel draws no groups, unlike the DevExpress NavBarControl. Groups, ActiveGroup,
    ''' PaintStyleKind and each group's ControlContainer are only stored, and nothing here adds a
    ''' container to the panel.
    ''' </summary>
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Groups As New NavBarGroupCollection()
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions(Me)
        Public ReadOnly Property Appearance As Object = New DxBag()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Property ActiveGroup As NavBarGroup
        Public Property PaintStyleKind As NavBarViewKind
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NavPaneOptions
        Private ReadOnly _owner As NavBarControl
        Private _state As NavPaneState
        Private _width As Integer
        Friend Sub New(owner As NavBarControl)
            _owner = owner
        End Sub
        Public Property ExpandedWidth As Integer
        Public Property ShowOverflowPanel As Boolean = True
        Public Property NavPaneState As NavPaneState
            Get
                Return _state
            End Get
            Set(value As NavPaneState)
                If value = _state Then Return
                _state = value
                If value = NavPaneState.Collapsed Then _width = _owner.Width : _owner.Width = 24 Else _owner.Width = If(ExpandedWidth > 0, ExpandedWidth, _width)
            End Set
        End Property
    End Class

    Public Class NavBarGroup
        Inherits Component
        Public Property Name As String
        Public Property Caption As String
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property Expanded As Boolean
        Public Property GroupClientHeight As Integer
        Public Property GroupStyle As NavBarGroupStyle
        Public Property NavigationPaneVisible As Boolean = True
        Public Property Visible As Boolean = True
        Public ReadOnly Property Appearance As Object = New DxBag()
    End Class

    Public Class NavBarGroupCollection
        Inherits List(Of NavBarGroup)
        Public Overloads Sub AddRange(groups() As NavBarGroup)
            MyBase.AddRange(groups)
        End Sub
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    Public Enum NavBarViewKind
        [Default]
        ExplorerBar
        SideBar
        NavigationPane
    End Enum

    Public Enum NavBarGroupStyle
        [Default]
        SmallIconsText
        LargeIconsText
        SmallIconsList
        LargeIconsList
        ControlContainer
    End Enum

    Public Enum NavPaneState
        Expanded
        Collapsed
    End Enum
End Namespace
