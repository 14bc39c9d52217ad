Imports GMap.NET.MapProviders

''' <summary>
''' The program's own map sources, chosen by name in the map settings (My.Settings.GMap).
''' </summary>
Public Class Top50ATMapProvider
    Inherits GMapProvider
    ''' <summary>
    ''' The Shared Instance is built when the type is first used. The private constructor stops any
    ''' other class from creating one, so each provider class has a single object that callers hand
    ''' to the map.
    ''' </summary>
    Public Shared ReadOnly Instance As New Top50ATMapProvider()
    Private Sub New()
        ' This display name is the one the map settings choose the provider by.
        MyBase.New("Top 50 Austria")
    End Sub
End Class

Public Class Top50DEMapProvider
    Inherits GMapProvider
    Public Shared ReadOnly Instance As New Top50DEMapProvider()
    Private Sub New()
        MyBase.New("Top 50 Germany")
    End Sub
End Class

Public Class AustriaBaseHybridMapProvider
    Inherits GMapProvider
    Public Shared ReadOnly Instance As New AustriaBaseHybridMapProvider()
    Private Sub New()
        MyBase.New("AustriaBaseMap")
    End Sub
End Class

Public Class OpenTopoMapProvider
    Inherits GMapProvider
    Public Shared ReadOnly Instance As New OpenTopoMapProvider()
    Private Sub New()
        MyBase.New("OpenTopoMap")
    End Sub
End Class

Public Class SwissTopoMapProvider
    Inherits GMapProvider
    Public Shared ReadOnly Instance As New SwissTopoMapProvider()
    Private Sub New()
        MyBase.New("SwissTopoMap")
    End Sub
End Class
