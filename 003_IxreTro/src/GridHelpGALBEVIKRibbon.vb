' Shows a modal DevExpress ribbon form around the ucGrid control so the user can pick a row, and
' remembers the form's layout in a semicolon-separated model string. Run stores the anchor
' control, the table and the model string, hands them to ucGrid, routes a grid double-click to the
' OK button and then blocks in ShowDialog. On Shown, ModelLoad restores size and position from the
' model, and then the grid and the subscribers of the showing event get their turn. OK copies the
' selected values from ucGrid and rebuilds the model with Model, and Run returns whether that
' happened.
Imports DevExpress.XtraBars

Public Class GridHelpGALBEVIKRibbon
    ' mit Model,Multiline
    Private _parentControl As Control
    Private _dtSource As DataTable

    Private _ValueID As String
    Private _Value As String
    Private _ValueLong As String
    ''' <summary>
    ''' Layout string in the form width;height;left offset;top offset, followed by the grid's own
    ''' model from ucGrid.ValueModel.
    ''' </summary>
    Private _ModelValue As String
    ''' <summary>
    ''' Result of Run: only OK with a successful selection sets it to True, and cancel sets it to
    ''' False.
    ''' </summary>
    Private bolChange As Boolean = False

    ' Properties
    Protected Friend Event _ValueGridHelpShowing As OnGridHelpShowing
    Public WriteOnly Property ValueCaptionbOK As String
        Set(ByVal value As String)
            bbiOk.Caption = value
        End Set
    End Property
    Public WriteOnly Property ValueCaptionbCancel As String
        Set(ByVal value As String)
            bbiAbbrechen.Caption = value
        End Set
    End Property
    Public WriteOnly Property SkinName As String
        Set(ByVal value As String)
            Me.LookAndFeel.SkinName = value
        End Set
    End Property
    Public WriteOnly Property ValueMultiselect As Boolean
        Set(ByVal value As Boolean)
            ucGrid.ValueMultiselect = value
        End Set
    End Property

    ''' <summary>
    ''' ValueID, Value and ValueLong are filled only when OK finds a selection; otherwise they keep
    ''' their earlier contents.
    ''' </summary>
    Public ReadOnly Property ValueID As String
        Get
            Return _ValueID
        End Get
    End Property
    Public ReadOnly Property Value As String
        Get
            Return _Value
        End Get
    End Property
    Public ReadOnly Property ValueLong As String
        Get
            Return _ValueLong
        End Get
    End Property
    ''' <summary>
    ''' Returns the model passed to Run until OK rebuilds it, and ModelLoad empties it when the
    ''' width, height or an offset field is not numeric.
    ''' </summary>
    Public ReadOnly Property ValueModel As String
        Get
            Return _ModelValue
        End Get
    End Property
    Public Function Run(ByVal parent As Control, ByVal caption As String, ValueID As String, ByVal dt As DataTable, ByVal ModelValue As String) As Boolean
        _parentControl = parent
        _dtSource = dt
        _ModelValue = ModelValue

        Me.Text = caption
        ucGrid.Run(ValueID, dt, ModelValue)
        ' A double-click in the grid takes the same path as the OK button.
        AddHandler ucGrid.OnGridDoubleClick, Sub() bbiOk.PerformClick()
        ' ShowDialog blocks until a button closes the form, so bolChange is final when it is
        ' returned below.
        Me.ShowDialog()

        Return bolChange
    End Function
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        Me.Close()
    End Sub
    Private Sub bbiOk_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOk.ItemClick
        If ucGrid.GetSelectedValue Then
            _ValueID = ucGrid.ValueID
            _Value = ucGrid.Value
            _ValueLong = ucGrid.ValueLong
            _ModelValue = Model()

            bolChange = True
        End If

        Me.Close()
    End Sub
    Private Sub ModelLoad()
        If _ModelValue <> "" Then
            Dim MySplit() As String

            MySplit = Split(_ModelValue, ";")
            ' Pads the array to five entries so that a short model like "600;400" does not throw;
            ' the missing entries stay Nothing and fail IsNumeric.
            ReDim Preserve MySplit(4)

            If IsNumeric(MySplit(0)) Then
                Me.Width = MySplit(0)
            Else
                _ModelValue = ""
            End If
            If IsNumeric(MySplit(1)) Then
                Me.Height = MySplit(1)
            Else
                _ModelValue = ""
            End If

            Dim xpos As Integer = 0
            Dim ypos As Integer = 0

            ' The anchor is the control's screen position; it stays (0,0) when the control has no
            ' container or PointToScreen throws.
            If _parentControl.Parent IsNot Nothing Then
                Try
                    xpos = _parentControl.Parent.PointToScreen(_parentControl.Location).X
                    ypos = _parentControl.Parent.PointToScreen(_parentControl.Location).Y

                Catch ex As Exception

                End Try

            End If
            ' With no usable anchor, the offsets are added to the control's own Left and Top
            ' instead. With anchor (100,200) and offsets 0;25, the form lands at Left 100, Top
            ' 225.
            If xpos = 0 And ypos = 0 Then
                If IsNumeric(MySplit(2)) Then
                    Me.Left = _parentControl.Left + MySplit(2)
                Else
                    _ModelValue = ""
                End If
                If IsNumeric(MySplit(3)) Then
                    Me.Top = _parentControl.Top + MySplit(3)
                Else
                    _ModelValue = ""
                End If
            Else
                If IsNumeric(MySplit(2)) Then
                    Me.Left = xpos + MySplit(2)
                Else
                    _ModelValue = ""
                End If
                If IsNumeric(MySplit(3)) Then
                    Me.Top = ypos + MySplit(3)
                Else
                    _ModelValue = ""
                End If
            End If

        Else
            ' With no stored layout, the form widens by 40 pixels per column: a minimum width of
            ' 300 and 5 columns gives 500.
            Me.Width = MinimumSize.Width + (_dtSource.Columns.Count * 40)
            Me.Height = Me.MinimumSize.Height
        End If
    End Sub
    ''' <summary>
    ''' Inverse of ModelLoad, using the same anchor choice so that the saved offsets restore the
    ''' same place: a Left of 350 with anchor x 100 stores 250.
    ''' </summary>
    Private Function Model() As String
        Dim strModel As String
        Dim xpos As Integer = 0
        Dim ypos As Integer = 0

        If _parentControl.Parent IsNot Nothing Then
            Try
                xpos = _parentControl.Parent.PointToScreen(_parentControl.Location).X
                ypos = _parentControl.Parent.PointToScreen(_parentControl.Location).Y

            Catch ex As Exception

            End Try

        End If
        If xpos = 0 And ypos = 0 Then
            strModel = Me.Width & ";" & Me.Height & ";" & Me.Left - _parentControl.Left & ";" & Me.Top - _parentControl.Top

        Else
            strModel = Me.Width & ";" & Me.Height & ";" & Me.Left - xpos & ";" & Me.Top - ypos

        End If

        strModel = strModel & ";" & ucGrid.ValueModel

        Return strModel
    End Function
    Private Sub GridHelpGALBEVIKRibbon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Layout is applied on Shown, after the form exists, so the grid and the event subscribers
        ' then run with the restored size.
        ModelLoad()
        ucGrid.OnShowing()
        RaiseEvent _ValueGridHelpShowing(Me, ucGrid.Grid)

    End Sub
End Class
