' Stand-in for DevExpress.XtraBars.Docking2010 (not served here): a tile view on plain WinForms; tiles open content containers (pages) that show a document's control.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Docking2010
    ''' <summary>Hands the form to its view, which then shows itself on it.</summary>
    Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize
        Private _host As Control
        Private _view As Views.BaseView
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property MenuManager As Object
        Public Property ContainerControl As Control
            Get
                Return _host
            End Get
            Set(value As Control)
                _host = value : _view?.Attach(_host)
            End Set
        End Property
        Public Property View As Views.BaseView
            Get
                Return _view
            End Get
            Set(value As Views.BaseView)
                _view = value : _view?.Attach(_host)
            End Set
        End Property
        Public ReadOnly Property ViewCollection As New List(Of Views.BaseView)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views
    Public Enum DockingViewStyle
        Classic
        Light
    End Enum

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Caption As String
        Public ReadOnly Property AppearanceCaption As Object = New DxBag()
        Friend MustOverride Sub Attach(host As Control)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.WindowsUI
    Public Class Document
        Inherits Component
        Public Property Caption As String
        Public Property ControlName As String
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Control As Control
        Public ReadOnly Property Properties As Object = New DxBag()
    End Class

    Public MustInherit Class BaseContentContainer
        Inherits Component
        Public Property Name As String
        Public Property Caption As String
        Public Property Parent As BaseContentContainer
        Public Property Tag As Object
        Public ReadOnly Property Properties As Object = New DxBag()
    End Class

    ''' <summary>A page shows the control of one document.</summary>
    Public Class Page
        Inherits BaseContentContainer
        Public Property Document As Document
    End Class

    ''' <summary>A container of tiles, each shown as a large button.</summary>
    Public Class TileContainer
        Inherits BaseContentContainer
        Public ReadOnly Property Items As New ItemList(Of Tile)
    End Class

    Public Class TileItemElement
        Public Property Text As String
        Public Property Image As Image
    End Class

    Public Class Tile
        Inherits Component
        Public Event Click As TileClickEventHandler
        Public Property Name As String
        Public Property Tag As Object
        Public Property Document As Document
        Public Property ActivationTarget As BaseContentContainer
        Public Property Group As String
        Public ReadOnly Property Elements As New ItemList(Of TileItemElement)
        Public ReadOnly Property Properties As Object = New DxBag()
        Friend Function RaiseClick() As Boolean
            Dim e As New TileClickEventArgs(Me)
            RaiseEvent Click(Me, e)
            Return Not e.Handled
        End Function
    End Class

    Public Class TileClickEventArgs
        Inherits EventArgs
        Public Sub New(tile As Tile)
            Me.Tile = tile
        End Sub
        Public ReadOnly Property Tile As Tile
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub TileClickEventHandler(sender As Object, e As TileClickEventArgs)

    Public Class QueryControlEventArgs
        Inherits EventArgs
        Public Sub New(document As Document)
            Me.Document = document
        End Sub
        Public ReadOnly Property Document As Document
        Public Property Control As Control
    End Class
    Public Delegate Sub QueryControlEventHandler(sender As Object, e As QueryControlEventArgs)

    Public Class NavigationEventArgs
        Inherits EventArgs
        Public Sub New(source As BaseContentContainer, target As BaseContentContainer, document As Document)
            Me.Source = source : Me.Target = target : Me.Document = document
        End Sub
        Public ReadOnly Property Source As BaseContentContainer
        Public ReadOnly Property Target As BaseContentContainer
        Public ReadOnly Property Document As Document
    End Class
    Public Delegate Sub NavigationEventHandler(sender As Object, e As NavigationEventArgs)

    Public Class ItemList(Of T)
        Inherits List(Of T)
        Public Overloads Sub AddRange(items As T())
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class WindowsUIViewController
        Private ReadOnly _view As WindowsUIView
        Friend Sub New(view As WindowsUIView)
            _view = view
        End Sub
        ''' <summary>Makes the document the active one (its control is created); the page holding it shows when it is activated.</summary>
        Public Function Activate(document As Document) As Boolean
            _view.ActiveDocument = document
            _view.EnsureControl(document)
            Return True
        End Function
        Public Function Activate(container As BaseContentContainer) As Boolean
            _view.Navigate(container)
            Return True
        End Function
        Public Function Back() As Boolean
            If _view.History.Count = 0 Then Return False
            _view.Navigate(_view.History.Pop(), False)
            Return True
        End Function
    End Class

    ''' <summary>Shows the active container on its form: a header with caption and back button over the tiles or the page's control.</summary>
    Public Class WindowsUIView
        Inherits BaseView
        Private ReadOnly _header As New Panel() With {.Dock = DockStyle.Top, .Height = 48}
        Private ReadOnly _back As New Button() With {.Text = "<", .Dock = DockStyle.Left, .Width = 48}
        Private ReadOnly _title As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 16)}
        Private ReadOnly _body As New Panel() With {.Dock = DockStyle.Fill}
        Private _host As Control
        Friend ReadOnly History As New Stack(Of BaseContentContainer)
        Public Event QueryControl As QueryControlEventHandler
        Public Event NavigatedTo As NavigationEventHandler
        Public Event TileClick As TileClickEventHandler

        Public Sub New()
            Controller = New WindowsUIViewController(Me)
            _header.Controls.AddRange(New Control() {_title, _back})
            AddHandler _back.Click, Sub() Controller.Back()
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Controller As WindowsUIViewController
        Public ReadOnly Property Documents As New ItemList(Of Document)
        Public ReadOnly Property ContentContainers As New ItemList(Of BaseContentContainer)
        Public ReadOnly Property Tiles As New ItemList(Of Tile)
        Public Property ActiveDocument As Document
        Public Property ActiveContentContainer As BaseContentContainer

        Friend Overrides Sub Attach(host As Control)
            If host Is Nothing OrElse host Is _host Then Return
            _host = host
            host.Controls.Add(_body) : host.Controls.Add(_header)
            _body.BringToFront()
            If ActiveContentContainer Is Nothing Then
                Dim first = ContentContainers.FirstOrDefault()
                If first IsNot Nothing Then Navigate(first, False)
            End If
        End Sub

        Public Overrides Sub EndInit()
            If ActiveContentContainer Is Nothing AndAlso _host IsNot Nothing AndAlso ContentContainers.Count > 0 Then Navigate(ContentContainers(0), False)
        End Sub

        Friend Sub EnsureControl(document As Document)
            If document Is Nothing OrElse document.Control IsNot Nothing Then Return
            Dim e As New QueryControlEventArgs(document)
            RaiseEvent QueryControl(Me, e)
            document.Control = e.Control
        End Sub

        Friend Sub Navigate(target As BaseContentContainer, Optional remember As Boolean = True)
            If target Is Nothing Then Return
            Dim source = ActiveContentContainer
            If remember AndAlso source IsNot Nothing AndAlso source IsNot target Then History.Push(source)
            ActiveContentContainer = target
            _title.Text = If(target.Caption, Caption)
            _back.Visible = History.Count > 0
            _body.SuspendLayout()
            _body.Controls.Clear()
            Dim doc As Document = Nothing
            If TypeOf target Is Page Then
                doc = CType(target, Page).Document
                ActiveDocument = doc
                EnsureControl(doc)
                If doc?.Control IsNot Nothing Then
                    doc.Control.Dock = DockStyle.Fill
                    _body.Controls.Add(doc.Control)
                End If
            ElseIf TypeOf target Is TileContainer Then
                Dim flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .Padding = New Padding(24)}
                ' Tiles are added in list order and the Group property is ignored in this stub,
                ' unlike DevExpress, which lays out a tile container's tiles in groups by their
                ' Group value.
                For Each t In CType(target, TileContainer).Items
                    flow.Controls.Add(TileButton(t))
                Next
                _body.Controls.Add(flow)
            End If
            _body.ResumeLayout()
            RaiseEvent NavigatedTo(Me, New NavigationEventArgs(source, target, doc))
        End Sub

        Private Function TileButton(t As Tile) As Button
            Dim b As New Button() With {.Size = New Size(200, 120), .Margin = New Padding(8), .Tag = t,
                .TextImageRelation = TextImageRelation.ImageAboveText, .FlatStyle = FlatStyle.Flat}
            b.Text = String.Join(Environment.NewLine, t.Elements.Select(Function(el) el.Text).Where(Function(s) Not String.IsNullOrEmpty(s)))
            If b.Text = "" AndAlso t.Document IsNot Nothing Then b.Text = t.Document.Caption
            b.Image = t.Elements.Select(Function(el) el.Image).FirstOrDefault(Function(i) i IsNot Nothing)
            AddHandler b.Click, Sub() OnTileClick(t)
            Return b
        End Function

        Private Sub OnTileClick(t As Tile)
            Dim e As New TileClickEventArgs(t)
            RaiseEvent TileClick(Me, e)
            If e.Handled OrElse Not t.RaiseClick() Then Return
            If t.Document IsNot Nothing Then Controller.Activate(t.Document)
            Dim target = If(t.ActivationTarget, ContentContainers.OfType(Of Page)().FirstOrDefault(Function(p) t.Document IsNot Nothing AndAlso p.Document Is t.Document))
            Navigate(target)
        End Sub
    End Class
End Namespace
