''' <summary>
''' These serializable records capture the layout of UI controls so it can be stored and later
''' applied again. The base record keeps a unique name, a type name, the location, the size and the
''' primary screen bounds. Each derived record adds the settings of one kind of control: a form's
''' window state and child records, a grid's column widths, a splitter's settings, a string value,
''' or a tab control's header orientation. The records only hold values and run no logic of their
''' own.
''' </summary>
<Serializable>
Public Class FormStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' Starts as an empty list, so a new form record has no children rather than Nothing. Its
    ''' elements are typed as the base record, so they can be any derived record, which lets one
    ''' form record hold a nested tree of control states.
    ''' </summary>
    Private myChildControlInfos As New List(Of ControlStateInfo)
    Private myWindowState As System.Windows.Forms.FormWindowState
    Private myRibbonQuickAccessToolbar As Byte()

    Public Property ChildControlInfos As List(Of ControlStateInfo)
        Get
            ' Returns the list itself, not a copy, so adding to it changes this record directly.
            Return myChildControlInfos
        End Get
        Set(value As List(Of ControlStateInfo))
            myChildControlInfos = value
        End Set
    End Property

    Public Property WindowState As System.Windows.Forms.FormWindowState
        Get
            Return myWindowState
        End Get
        Set(value As System.Windows.Forms.FormWindowState)
            myWindowState = value
        End Set
    End Property
End Class

<Serializable>
Public Class ControlStateInfo
    Private myUniqueName As String
    Private myTypeName As String
    Private myLocation As System.Drawing.Point
    Private mySize As System.Drawing.Size
    ''' <summary>
    ''' Kept with the location and size to record the screen bounds under which those values were
    ''' taken. Nothing here compares or adjusts them.
    ''' </summary>
    Private myPrimaryScreenBounds As System.Drawing.Rectangle

    Public Property UniqueName As String
        Get
            Return myUniqueName
        End Get
        Set(value As String)
            myUniqueName = value
        End Set
    End Property

    Public Property TypeName As String
        Get
            Return myTypeName
        End Get
        Set(value As String)
            myTypeName = value
        End Set
    End Property

    Public Property Location As System.Drawing.Point
        Get
            Return myLocation
        End Get
        Set(value As System.Drawing.Point)
            myLocation = value
        End Set
    End Property

    Public Property Size As System.Drawing.Size
        Get
            Return mySize
        End Get
        Set(value As System.Drawing.Size)
            mySize = value
        End Set
    End Property

    Public Property PrimaryScreenBounds As System.Drawing.Rectangle
        Get
            Return myPrimaryScreenBounds
        End Get
        Set(value As System.Drawing.Rectangle)
            myPrimaryScreenBounds = value
        End Set
    End Property
End Class

<Serializable>
Public Class GridViewStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' Starts empty rather than Nothing. The getter hands out this same list, so callers fill it in
    ''' place.
    ''' </summary>
    Private myColumnWidths As New List(Of Integer)

    Public Property ColumnWidths As List(Of Integer)
        Get
            Return myColumnWidths
        End Get
        Set(value As List(Of Integer))
            myColumnWidths = value
        End Set
    End Property

    ''' <summary>
    ''' An auto-implemented property that gives each new grid record its own empty stream.
    ''' </summary>
    Public Property ms As New IO.MemoryStream
End Class

<Serializable>
Public Class SplitterContainerStateInfo
    Inherits ControlStateInfo
    Private myIsSplitterFixed As Boolean
    ''' <summary>
    ''' Orientation and Horizontal are stored separately, and nothing in this class keeps the two
    ''' consistent.
    ''' </summary>
    Private myOrientation As System.Windows.Forms.Orientation
    Private isHorizontal As Boolean
    Private myDistance As Integer
    ''' <summary>
    ''' Recorded next to Distance so the parent size that went with the splitter position is kept
    ''' alongside it.
    ''' </summary>
    Private mySplitterParentSize As System.Drawing.Size

    Property IsSplitterFixed As Boolean
        Get
            Return myIsSplitterFixed
        End Get
        Set(value As Boolean)
            myIsSplitterFixed = value
        End Set
    End Property

    Property Orientation As System.Windows.Forms.Orientation
        Get
            Return myOrientation
        End Get
        Set(value As System.Windows.Forms.Orientation)
            myOrientation = value
        End Set
    End Property

    Property Horizontal As Boolean
        Get
            Return isHorizontal
        End Get
        Set(value As Boolean)
            isHorizontal = value
        End Set
    End Property

    Property Distance As Integer
        Get
            Return myDistance
        End Get
        Set(value As Integer)
            myDistance = value
        End Set
    End Property

    Property SplitterParentSize As System.Drawing.Size
        Get
            Return mySplitterParentSize
        End Get
        Set(value As System.Drawing.Size)
            mySplitterParentSize = value
        End Set
    End Property
End Class

<Serializable>
Public Class UcHelpStateInfo
    Inherits ControlStateInfo
    Private myValueModel As String

    Public Property ValueModel As String
        Get
            Return myValueModel
        End Get
        Set(value As String)
            myValueModel = value
        End Set
    End Property
End Class

<Serializable>
Public Class XtraTabStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' Defaults to TabOrientation.Default, so a record whose orientation is never set keeps the
    ''' library's default header placement.
    ''' </summary>
    Private myHeaderOrientation As DevExpress.XtraTab.TabOrientation = DevExpress.XtraTab.TabOrientation.Default

    Public Property HeaderOrientation As DevExpress.XtraTab.TabOrientation
        Get
            Return myHeaderOrientation
        End Get
        Set(value As DevExpress.XtraTab.TabOrientation)
            myHeaderOrientation = value
        End Set
    End Property
End Class
