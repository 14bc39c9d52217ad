' Stand-in for DevExpress.XtraBars.Ribbon (not served here): the ribbon as tool strips (page tabs, the page's groups' items, quick-access bar).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Linq

Namespace DevExpress.XtraBars.Ribbon
    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum
    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        MacOffice
        TabletOffice
        OfficeUniversal
        Office2013
        Office2019
    End Enum
    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum
    Public Enum RibbonQuickAccessToolbarLocation
        [Default]
        Above
        Below
        Hidden
    End Enum
    Public Enum RibbonPageGroupState
        Auto
        Expanded
        Collapsed
    End Enum

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Public Class RibbonPage
        Inherits Component
        Private _text As String = ""
        Private _visible As Boolean = True
        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub
        Public Sub New(text As String)
            Me.New() : _text = text
        End Sub
        Public Property Name As String
        Public Property Tag As Object
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public ReadOnly Property Appearance As Object = New DxBag()
        Friend Property Ribbon As RibbonControl
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Ribbon?.Rebuild()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Ribbon?.Rebuild()
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits Collection(Of RibbonPageGroup)
        Private ReadOnly _page As RibbonPage
        Friend Sub New(page As RibbonPage)
            _page = page
        End Sub
        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            item.Page = _page
            MyBase.InsertItem(index, item)
            _page.Ribbon?.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _page.Ribbon?.Rebuild()
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Private _visible As Boolean = True
        Public Sub New()
            ItemLinks.Changed = Sub() Page?.Ribbon?.Rebuild()
        End Sub
        Public Sub New(text As String)
            Me.New() : Me.Text = text
        End Sub
        Public Property Name As String
        Public Property Text As String
        Public Property Tag As Object
        Public Property ShowCaptionButton As Boolean = True
        Public Property CaptionButtonVisible As Utils.DefaultBoolean
        Public Property AllowMinimize As Boolean = True
        Public Property AllowTextClipping As Boolean = True
        Public Property State As RibbonPageGroupState
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Friend Property Page As RibbonPage
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Page?.Ribbon?.Rebuild()
            End Set
        End Property
    End Class

    ''' <summary>The quick-access tool bar; its layout file lists the names of its items.</summary>
    Public Class RibbonQuickAccessToolbar
        Private ReadOnly _ribbon As RibbonControl
        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
            ItemLinks.Changed = Sub() _ribbon.Rebuild()
        End Sub
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Sub SaveLayoutToXml(path As String)
            Dim x As New XElement("Toolbar")
            For Each l In ItemLinks
                x.Add(New XElement("Item", New XAttribute("Name", If(l.Item.Name, "")), New XAttribute("BeginGroup", l.BeginGroup)))
            Next
            IO.File.WriteAllText(path, x.ToString())
        End Sub
        Public Sub RestoreLayoutFromXml(path As String)
            Dim x = XElement.Load(path)
            ItemLinks.Clear()
            For Each e In x.Elements("Item")
                Dim item = _ribbon.Items.FirstOrDefault(Function(i) i.Name = e.@Name)
                If item IsNot Nothing Then ItemLinks.Add(item, CBool(e.@BeginGroup))
            Next
        End Sub
    End Class

    ''' <summary>The ribbon: a row of page tabs, the selected page's group items (a separator between groups) and the quick-access items, each a tool strip.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private _initializing As Boolean
        Private _selected As RibbonPage
        Private _minimized As Boolean
        Private ReadOnly _tabs As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly _itemStrip As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .ImageScalingSize = New Size(24, 24)}
        Private ReadOnly _quick As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}

        Public Sub New()
            Pages = New RibbonPageCollection(Me)
            Toolbar = New RibbonQuickAccessToolbar(Me)
            ExpandCollapseItem = New BarButtonItem(Manager, "") With {.Name = "ExpandCollapseItem", .Visibility = BarItemVisibility.Never}
            SearchEditItem = New BarEditItem() With {.Name = "SearchEditItem", .Visibility = BarItemVisibility.Never}
            Dock = DockStyle.Top
            Controls.AddRange(New Control() {_itemStrip, _tabs, _quick})
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Items As New BarItems()
        Public ReadOnly Property Manager As New BarManager()
        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public ReadOnly Property SearchEditItem As BarEditItem
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ApplicationButtonImageOptions As Object = New DxBag()
        Public Property Controller As BarAndDockingController
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property ApplicationIcon As Image
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
        Public Property ShowExpandCollapseButton As Utils.DefaultBoolean

        Public Property Minimized As Boolean
            Get
                Return _minimized
            End Get
            Set(value As Boolean)
                If _minimized = value Then Return
                _minimized = value : Rebuild()
            End Set
        End Property
        Public Property SelectedPage As RibbonPage
            Get
                Return _selected
            End Get
            Set(value As RibbonPage)
                If _selected Is value Then Return
                _selected = value : Rebuild()
            End Set
        End Property

        Public Class BarItems
            Inherits List(Of BarItem)
            Public Overloads Sub AddRange(items As BarItem())
                MyBase.AddRange(items)
            End Sub
        End Class

        ''' <summary>Writes the names of the pages, groups and their items.</summary>
        Public Sub SaveLayoutToXml(path As String)
            Dim x As New XElement("Ribbon", New XAttribute("Minimized", _minimized))
            For Each p In Pages
                x.Add(New XElement("Page", New XAttribute("Name", If(p.Name, "")), New XAttribute("Visible", p.Visible),
                    p.Groups.Select(Function(g) New XElement("Group", New XAttribute("Name", If(g.Name, "")), New XAttribute("Visible", g.Visible)))))
            Next
            IO.File.WriteAllText(path, x.ToString())
        End Sub
        Public Sub RestoreLayoutFromXml(path As String)
            Dim x = XElement.Load(path)
            For Each pe In x.Elements("Page")
                Dim p = Pages.FirstOrDefault(Function(pg) pg.Name = pe.@Name)
                If p Is Nothing Then Continue For
                p.Visible = CBool(pe.@Visible)
                For Each ge In pe.Elements("Group")
                    Dim g = p.Groups.FirstOrDefault(Function(gr) gr.Name = ge.@Name)
                    If g IsNot Nothing Then g.Visible = CBool(ge.@Visible)
                Next
            Next
            If x.@Minimized IsNot Nothing Then Minimized = CBool(x.@Minimized)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False : Rebuild()
        End Sub

        Friend Sub Rebuild()
            If _initializing Then Return
            SuspendLayout()
            Dim visiblePages = Pages.Where(Function(p) p.Visible).ToList()
            If _selected Is Nothing OrElse Not visiblePages.Contains(_selected) Then _selected = visiblePages.FirstOrDefault()
            For Each old In _tabs.Items.Cast(Of ToolStripItem)().ToArray()
                old.Dispose()
            Next
            _tabs.Items.Clear()
            For Each p In visiblePages
                Dim page = p
                Dim b As New ToolStripButton(p.Text) With {.Checked = p Is _selected}
                AddHandler b.Click, Sub() SelectedPage = page
                _tabs.Items.Add(b)
            Next
            Dim links As New BarItemLinkCollection()
            If _selected IsNot Nothing Then
                For Each g In _selected.Groups.Where(Function(gr) gr.Visible)
                    Dim first = True
                    For Each l In g.ItemLinks
                        links.Add(l.Item, first OrElse l.BeginGroup)
                        first = False
                    Next
                Next
            End If
            links.FillInto(_itemStrip.Items, If(Images, LargeImages))
            Toolbar.ItemLinks.FillInto(_quick.Items, Images)
            ' ShowOnMultiplePages is treated like Show here, so tabs appear even when only one
            ' page is visible, unlike DevExpress, which hides the page headers when the ribbon has
            ' a single page.
            Dim tabsOn = ShowPageHeadersMode <> ShowPageHeadersMode.Hide AndAlso visiblePages.Count > 0
            ' Above and Below are not told apart in this stub: _quick is the last child added, so
            ' it docks first and always sits at the very top, above the tabs. In DevExpress, Below
            ' places the quick-access toolbar under the ribbon.
            Dim quickOn = ToolbarLocation <> RibbonQuickAccessToolbarLocation.Hidden AndAlso Toolbar.ItemLinks.Count > 0
            _tabs.Visible = tabsOn : _itemStrip.Visible = Not _minimized : _quick.Visible = quickOn
            ResumeLayout(True)
            ' Visible reads False until the form shows, so the height is summed from the wanted states.
            Height = If(tabsOn, _tabs.PreferredSize.Height, 0) + If(_minimized, 0, _itemStrip.PreferredSize.Height) + If(quickOn, _quick.PreferredSize.Height, 0)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits Collection(Of RibbonPage)
        Private ReadOnly _ribbon As RibbonControl
        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub
        Public Sub AddRange(pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            item.Ribbon = _ribbon
            MyBase.InsertItem(index, item)
            _ribbon.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _ribbon.Rebuild()
        End Sub
    End Class

    ''' <summary>The status bar under the form: a tool strip of its item links.</summary>
    Public Class RibbonStatusBar
        Inherits ToolStrip
        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Dock = DockStyle.Bottom
            GripStyle = ToolStripGripStyle.Hidden
            ItemLinks.Changed = Sub() ItemLinks.FillInto(Items, Ribbon?.Images)
        End Sub
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
    End Class

    ''' <summary>A drop-down gallery (skin choice): kept as a popup menu.</summary>
    Public Class GalleryDropDown
        Inherits PopupMenu
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
