' Stand-in for DevExpress.XtraBars (not served here): bar items, popup menus and sub menus shown as plain WinForms tool strip items.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraBars
    ''' <summary>
    ''' Bar items are never docked on bars here. A BarItem appears as the tool strip items made for
    ''' its links by popup menus, sub menus and drop-down buttons, and each such view follows the
    ''' item's caption, enabled state and visibility through UpdateViews. DevExpress instead draws
    ''' its own bars and menus for the items.
    ''' </summary>
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum
    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum
    Public Enum MenuDrawMode
        [Default]
        SmallImagesText
        LargeImagesText
    End Enum
    Public Enum CheckBoxVisibility
        None
        BeforeText
        AfterText
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Class BarManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Items As New List(Of BarItem)
        ''' <summary>
        ''' Form is only stored and no bars are docked on it, unlike DevExpress, where the bars of
        ''' the manager are placed on this form.
        ''' </summary>
        Public Property Form As Control
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property Controller As Object
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property AppearancesRibbon As Object = New DxBag()
        Public ReadOnly Property PropertiesBar As Object = New DxBag()
        Public ReadOnly Property PropertiesDocking As Object = New DxBag()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
    End Class

    ''' <summary>A command: each link to it shows as a tool strip item that follows its caption, state and visibility.</summary>
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Views As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager : _caption = caption
            manager?.Items.Add(Me)
        End Sub

        Public Property Name As String
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Property CausesValidation As Boolean
        Public Property RibbonStyle As Ribbon.RibbonItemStyles
        Public ReadOnly Property ImageOptions As New BarItemImageOptions()
        Public ReadOnly Property ItemInMenuAppearance As Object = New DxBag()
        Public ReadOnly Property Appearance As Object = New DxBag()
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : UpdateViews()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : UpdateViews()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : UpdateViews()
            End Set
        End Property
        Public Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property
        Public Property LargeImageIndex As Integer
            Get
                Return ImageOptions.LargeImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.LargeImageIndex = value
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
        Public Property LargeGlyph As Image
            Get
                Return ImageOptions.LargeImage
            End Get
            Set(value As Image)
                ImageOptions.LargeImage = value
            End Set
        End Property

        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Protected Friend Overridable Sub OnClick(link As BarItemLink)
            Dim e As New ItemClickEventArgs(Me, link)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Protected Overridable Function CreateView() As ToolStripItem
            Return New ToolStripButton()
        End Function

        ''' <summary>A new tool strip item for one link, kept in step with this item.</summary>
        Friend Function NewView(link As BarItemLink, ownerImages As Object) As ToolStripItem
            Dim v = CreateView()
            v.Tag = link
            v.Image = If(ImageOptions.Image, PickImage(ownerImages, ImageOptions.ImageIndex))
            If TypeOf v Is ToolStripButton OrElse TypeOf v Is ToolStripMenuItem Then AddHandler v.Click, Sub() OnClick(link)
            Views.Add(v)
            AddHandler v.Disposed, Sub() Views.Remove(v)
            SyncView(v)
            Return v
        End Function

        Private Shared Function PickImage(images As Object, index As Integer) As Image
            If images Is Nothing OrElse index < 0 Then Return Nothing
            Try
                Dim list = If(images.GetType().GetProperty("ImageSource") Is Nothing, images, images.ImageSource)
                Return If(index < list.Images.Count, CType(list.Images(index), Image), Nothing)
            Catch
                Return Nothing
            End Try
        End Function

        Protected Friend Overridable Sub SyncView(v As ToolStripItem)
            v.Text = _caption
            v.Enabled = _enabled
            v.Visible = _visibility <> BarItemVisibility.Never AndAlso _visibility <> BarItemVisibility.OnlyInCustomizing
        End Sub

        Protected Sub UpdateViews()
            For Each v In Views.ToArray()
                SyncView(v)
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            MyBase.New(manager, caption)
        End Sub
        Public Property ButtonStyle As BarButtonStyle
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As Object

        ''' <summary>
        ''' Only a PopupMenu in DropDownControl, with ButtonStyle DropDown, gets a drop-down. A
        ''' PopupControlContainer there, or ButtonStyle Check, gives a plain button, whereas
        ''' DevExpress opens the container and keeps a pressed state for Check buttons.
        ''' </summary>
        Protected Overrides Function CreateView() As ToolStripItem
            Dim pm = TryCast(DropDownControl, PopupMenu)
            If pm Is Nothing OrElse ButtonStyle <> BarButtonStyle.DropDown Then Return MyBase.CreateView()
            ' A drop-down button lists its popup menu's links; unless it acts as drop-down only, a click also runs the item.
            Dim b As ToolStripDropDownItem = If(ActAsDropDown, CType(New ToolStripDropDownButton(), ToolStripDropDownItem), New ToolStripSplitButton())
            If Not ActAsDropDown Then AddHandler CType(b, ToolStripSplitButton).ButtonClick, Sub() OnClick(TryCast(b.Tag, BarItemLink))
            pm.FillMenu(b.DropDownItems)
            AddHandler b.DropDownOpening, Sub() pm.FillMenu(b.DropDownItems)
            Return b
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler
        Public Sub New()
        End Sub
        Public Property CheckBoxVisibility As CheckBoxVisibility
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value : UpdateViews()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Protected Friend Overrides Sub OnClick(link As BarItemLink)
            Checked = Not _checked
            MyBase.OnClick(link)
        End Sub

        Protected Friend Overrides Sub SyncView(v As ToolStripItem)
            MyBase.SyncView(v)
            If TypeOf v Is ToolStripButton Then CType(v, ToolStripButton).Checked = _checked
            If TypeOf v Is ToolStripMenuItem Then CType(v, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment
        Public Property AutoSize As Object
        Public Property Width As Integer
        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>An editor on a bar: shown as its caption and current value.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Public Event EditValueChanged As EventHandler
        Public Property Edit As XtraEditors.Repository.RepositoryItem
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value : UpdateViews()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' The Edit editor is never hosted, so the value cannot be edited on the bar; it only shows
        ''' as "Caption: value" text, while DevExpress places an in-place editor built from Edit on
        ''' the bar.
        ''' </summary>
        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripButton()
        End Function
        Protected Friend Overrides Sub SyncView(v As ToolStripItem)
            MyBase.SyncView(v)
            If _value IsNot Nothing Then v.Text = Caption & ": " & _value.ToString()
        End Sub
    End Class

    ''' <summary>A sub menu: its links open as a drop-down.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property MenuAppearance As Object = New DxBag()
        Public Property MenuDrawMode As MenuDrawMode
        Public ReadOnly Property LinksPersistInfo As New LinksInfo(Me)
        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function
        Protected Overrides Function CreateView() As ToolStripItem
            Dim b As New ToolStripDropDownButton()
            PopupMenu.FillMenu(b.DropDownItems, ItemLinks)
            AddHandler b.DropDownOpening, Sub() PopupMenu.FillMenu(b.DropDownItems, ItemLinks)
            Return b
        End Function

        Public Class LinksInfo
            Inherits List(Of LinkPersistInfo)
            Private ReadOnly _owner As BarSubItem
            Friend Sub New(owner As BarSubItem)
                _owner = owner
            End Sub
            Public Overloads Sub AddRange(infos As LinkPersistInfo())
                MyBase.AddRange(infos)
                For Each i In infos
                    _owner.ItemLinks.Add(i.Item, i.BeginGroup)
                Next
            End Sub
        End Class
    End Class

    Public Class LinkPersistInfo
        ''' <summary>
        ''' This is the only constructor, so BeginGroup stays False and LinksInfo.AddRange never
        ''' starts a group; DevExpress also offers a constructor that takes the item and a
        ''' begin-group flag.
        ''' </summary>
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
    End Class

    Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    ''' <summary>The links of a group, menu or tool bar; its owner rebuilds its view on each change.</summary>
    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)
        Friend Changed As Action

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item) With {.BeginGroup = beginGroup}
            MyBase.Add(l)
            Return l
        End Function
        Public Overloads Sub Remove(item As BarItem)
            For i = Count - 1 To 0 Step -1
                If Me(i).Item Is item Then RemoveAt(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item) : Changed?.Invoke()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : Changed?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : Changed?.Invoke()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As BarItemLink)
            MyBase.SetItem(index, item) : Changed?.Invoke()
        End Sub

        ''' <summary>Fills a tool strip item list with one item per link, a separator before each group start.</summary>
        Friend Sub FillInto(items As ToolStripItemCollection, images As Object)
            For Each old In items.Cast(Of ToolStripItem)().ToArray()
                old.Dispose()
            Next
            items.Clear()
            For Each l In Me
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                items.Add(l.Item.NewView(l, images))
            Next
        End Sub
    End Class

    ''' <summary>A context menu of item links, opened by ShowPopup.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Name As String
        Public Property Manager As BarManager
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property MenuDrawMode As MenuDrawMode
        Public ReadOnly Property MenuAppearance As Object = New DxBag()

        Friend Sub FillMenu(items As ToolStripItemCollection)
            FillMenu(items, ItemLinks)
        End Sub

        Friend Shared Sub FillMenu(items As ToolStripItemCollection, links As BarItemLinkCollection)
            For Each old In items.Cast(Of ToolStripItem)().ToArray()
                old.Dispose()
            Next
            items.Clear()
            For Each l In links
                Dim link = l
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                Dim mi As New ToolStripMenuItem()
                If TypeOf l.Item Is BarSubItem Then
                    FillMenu(mi.DropDownItems, CType(l.Item, BarSubItem).ItemLinks)
                Else
                    AddHandler mi.Click, Sub() link.Item.OnClick(link)
                End If
                l.Item.Views.Add(mi)
                AddHandler mi.Disposed, Sub() link.Item.Views.Remove(mi)
                l.Item.SyncView(mi)
                items.Add(mi)
            Next
        End Sub

        Public Sub ShowPopup(screenPoint As Point)
            Dim m As New ContextMenuStrip()
            FillMenu(m.Items)
            m.Show(screenPoint)
        End Sub
        Public Sub ShowPopup(manager As BarManager, screenPoint As Point)
            ShowPopup(screenPoint)
        End Sub
        ''' <summary>
        ''' The empty body leaves an open ContextMenuStrip showing, unlike DevExpress, where
        ''' HidePopup closes the menu.
        ''' </summary>
        Public Sub HidePopup()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel that pops up over its form.</summary>
    Public Class PopupControlContainer
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property Manager As BarManager
        ''' <summary>
        ''' Neither setting is acted on here, so the panel stays shown until HidePopup; DevExpress
        ''' closes the popup on lost focus or an outer click while these are True.
        ''' </summary>
        Public Property CloseOnLostFocus As Boolean = True
        Public Property CloseOnOuterMouseClick As Boolean = True
        Public Shadows Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Sub ShowPopup(screenPoint As Point)
            If Parent IsNot Nothing Then Location = Parent.PointToClient(screenPoint)
            Show() : BringToFront()
        End Sub
        Public Sub HidePopup()
            Hide()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' No skin list is built and the item shows as a plain tool strip button with its caption,
    ''' while DevExpress fills a gallery with the available skins.
    ''' </summary>
    Public Class SkinRibbonGalleryBarItem
        Inherits BarItem
    End Class
End Namespace
