Imports System.IO
Imports System.Runtime.Serialization
Imports DevExpress.XtraGrid

''' <summary>
''' Window position and grid layouts per form in DispTrans_position.xml (program folder): a list of
''' FormStateInfo (ControlStateInfo.vb), one GridViewStateInfo per grid with the view layout in ms.
''' </summary>
Public Class C_Position

    Public Shared ReadOnly Property PositionFile As String
        Get
            ' LoadAll, SaveFormDX and ImportGridConfiguration all use this one file beside the
            ' executable.
            Return Path.Combine(Application.StartupPath, "DispTrans_position.xml")
        End Get
    End Property

    Private Shared Function Serializer() As DataContractSerializer
        ' Every subclass stored in ChildControlInfos must be listed as a known type; an entry of
        ' an unlisted type would make WriteObject or ReadObject throw.
        Return New DataContractSerializer(GetType(List(Of FormStateInfo)), {GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo), GetType(UcHelpStateInfo), GetType(XtraTabStateInfo)})
    End Function

    Private Shared Function LoadAll() As List(Of FormStateInfo)
        ' A missing or unreadable file yields an empty list, so the next SaveFormDX overwrites it
        ' holding only the form being saved.
        If File.Exists(PositionFile) Then
            Try
                Using fs As New FileStream(PositionFile, FileMode.Open, FileAccess.Read)
                    Return CType(Serializer.ReadObject(fs), List(Of FormStateInfo))
                End Using
            Catch ex As Exception
            End Try
        End If
        Return New List(Of FormStateInfo)
    End Function

    'Eine importierte Spalteneinstellung (F_Settings, während F_Lieferschein offen war) übernehmen
    Public Shared Sub ImportGridConfiguration()
        ' The temporary file replaces the position file and is then deleted, so LoadFormDX sees
        ' the imported layouts only on a call made after this.
        Dim strTemp As String = Path.Combine(Application.StartupPath, "DispTrans_positionTemp.xml")
        If File.Exists(strTemp) Then
            File.Copy(strTemp, PositionFile, True)
            File.Delete(strTemp)
        End If
    End Sub

    Public Shared Function LoadFormDX(ByVal f As Form, ByVal ParamArray gc() As GridControl) As Boolean
        Return LoadFormDX(f, f.Name, gc)
    End Function

    'Layout der Form strFormName auf f und seine Grids (gleicher Name) anwenden; False ohne Eintrag
    Public Shared Function LoadFormDX(ByVal f As Form, ByVal strFormName As String, ByVal ParamArray gc() As GridControl) As Boolean
        ' The first entry with that name is used; SaveFormDX keeps one per name.
        Dim fi As FormStateInfo = LoadAll().FirstOrDefault(Function(x) x.UniqueName = strFormName)
        If fi Is Nothing Then Return False
        'Position nur bei gleicher Bildschirmgrösse
        If strFormName = f.Name AndAlso fi.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds AndAlso fi.Size.Width > 0 Then
            If fi.WindowState = FormWindowState.Maximized Then
                f.WindowState = FormWindowState.Maximized
            Else
                f.WindowState = FormWindowState.Normal
                f.StartPosition = FormStartPosition.Manual
                f.Location = fi.Location
                f.Size = fi.Size
            End If
        End If
        For Each g As GridControl In gc
            ' Grids are matched by control name; a grid with no entry, an empty stream or no main
            ' view keeps its current layout.
            Dim gi As GridViewStateInfo = fi.ChildControlInfos.OfType(Of GridViewStateInfo).FirstOrDefault(Function(x) x.UniqueName = g.Name)
            If gi IsNot Nothing AndAlso gi.ms IsNot Nothing AndAlso gi.ms.Length > 0 AndAlso g.MainView IsNot Nothing Then
                ' The stream is rewound first, since it may be positioned at its end after
                ' deserialization or an earlier restore.
                gi.ms.Position = 0
                ' Declaring the view as Object makes the call late-bound, so any view type with
                ' RestoreLayoutFromStream works.
                Dim v As Object = g.MainView
                v.RestoreLayoutFromStream(gi.ms)
            End If
        Next
        ' True means only that the form had an entry, even if no grid layout was applied.
        Return True
    End Function

    Public Shared Sub SaveFormDX(ByVal f As Form, ByVal ParamArray gc() As GridControl)
        Dim l As List(Of FormStateInfo) = LoadAll()
        l.RemoveAll(Function(x) x.UniqueName = f.Name)
        ' For a maximized or minimized window, RestoreBounds gives the normal size, so the next
        ' normal start does not reuse a full-screen rectangle.
        Dim b As Rectangle = If(f.WindowState = FormWindowState.Normal, f.Bounds, f.RestoreBounds)
        Dim fi As New FormStateInfo With {.UniqueName = f.Name, .TypeName = f.GetType.Name, .WindowState = f.WindowState,
                                          .Location = b.Location, .Size = b.Size, .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds}
        For Each g As GridControl In gc
            Dim gi As New GridViewStateInfo With {.UniqueName = g.Name, .TypeName = g.GetType.Name}
            Dim v As Object = g.MainView
            If v IsNot Nothing Then v.SaveLayoutToStream(gi.ms)
            fi.ChildControlInfos.Add(gi)
        Next
        l.Add(fi)
        Try
            ' FileMode.Create truncates the file first; if writing fails, the message is shown and
            ' the file may be left incomplete.
            Using fs As New FileStream(PositionFile, FileMode.Create, FileAccess.Write)
                Serializer.WriteObject(fs, l)
            End Using
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Spalteneinstellung kann nicht gespeichert werden [" & PositionFile & "]" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
        End Try
    End Sub
End Class
