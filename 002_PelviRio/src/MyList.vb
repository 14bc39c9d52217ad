''' <summary>
''' Read-only name/ID pair with optional Tag and TagParent strings. The constructors set the fields
''' once, ToString shows only the name, and Clone copies all four values into a new instance.
''' </summary>
Public Class MyList

    Private _Name As String = ""
    Private _ID As Integer = 0
    Private _Tag As String = ""
    Private _TagParent As String = ""

    ''' <summary>
    ''' Tag and TagParent stay empty strings with this constructor.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ID As Integer)
        Me._Name = Name
        Me._ID = ID
        _Tag = ""
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As Integer, ByVal Tag As String)
        Me._Name = Name
        Me._ID = ID
        Me._Tag = Tag
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As Integer, ByVal Tag As String, ByVal TagParent As String)
        Me._Name = Name
        Me._ID = ID
        Me._Tag = Tag
        Me._TagParent = TagParent
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property


    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property Tag() As String
        Get
            Return _Tag
        End Get
    End Property

    Public ReadOnly Property TagParent() As String
        Get
            Return _TagParent
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Me._Name
    End Function

    ''' <summary>
    ''' Emptiness depends on ID alone, so an item named "None" with ID 0 counts as empty whatever
    ''' its Name or tags.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return _ID = 0
        End Get
    End Property

    ''' <summary>
    ''' Goes through the four-argument constructor so that TagParent is kept as well.
    ''' </summary>
    Public Function Clone() As MyList

        Return New MyList(Me._Name, Me._ID, Me._Tag, Me._TagParent)
    End Function


End Class
