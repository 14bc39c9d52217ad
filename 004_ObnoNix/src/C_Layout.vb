' Shared helpers for DevExpress WinForms screens: they enable, lock or check the required input
' controls inside GroupControl containers, enlarge skin caption fonts, build repository editors
' and display formats for grid columns, draw error icons into grid cells, hide grid popup menus,
' format values as text, write text to a temp file and shrink images. The methods share no state
' and can be called in any order. The control walkers pick out controls by comparing GetType.Name
' with fixed names and set their properties through late binding on Object, which compiles only
' with Option Strict Off.
Imports IxreTro
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.ViewInfo
Public Class C_Layout

    Public Shared Sub EnabledGroupBoxDX(ByVal Enabled As Boolean, ByVal gc As DevExpress.XtraEditors.GroupControl)
        EnabledGBRecursive(Enabled, gc.Controls)
    End Sub

    ''' <summary>
    ''' Goes depth-first: children are handled before the control that owns them, and every nested
    ''' level is reached. A control whose type has another name, even a subclass, is skipped.
    ''' </summary>
    Private Shared Sub EnabledGBRecursive(ByVal Enabled As Boolean, ByVal ctrlCol As Windows.Forms.Control.ControlCollection)
        For Each m_Control In ctrlCol
            If m_Control.Controls.count <> 0 Then EnabledGBRecursive(Enabled, m_Control.Controls)
            Select Case m_Control.GetType.Name
                Case "ucDate", "ucHelp", "ucNumber", "ucText", "ucCheckbox", "ucRTF"
                    m_Control.ValueEnabled = Enabled
            End Select
        Next
    End Sub

    Public Shared Function RequiredCheckDX(ByVal errCode As String, ByVal gc As DevExpress.XtraEditors.GroupControl) As Boolean
        Dim m_Return As Boolean = True
        RequiredCheckRecursive(m_Return, errCode, gc.Controls)
        Return m_Return
    End Function

    ''' <summary>
    ''' Nested containers are searched before the caller compares its own children, and because
    ''' RequiredCheck is ByRef, a False from any level stops all deeper searches and the callers'
    ''' own reports, so only one message is shown. Within one level,
    ''' the empty required field with the lowest TabIndex wins and gets the message and focus.
    ''' </summary>
    Private Shared Sub RequiredCheckRecursive(ByRef RequiredCheck As Boolean, ByVal errCode As String, ByVal ctrlCol As Windows.Forms.Control.ControlCollection)
        If RequiredCheck Then
            Dim m_ErrMessage As String = ""
            Dim m_Control As Object = Nothing
            Dim m_minTabIndex As Integer = Integer.MaxValue

            For Each m_Control_Container In ctrlCol
                ' Once a nested call has set RequiredCheck to False, the remaining recursive calls
                ' return at once and this level's own report below is skipped, though its loop
                ' still runs to the end.
                If m_Control_Container.Controls.count <> 0 Then RequiredCheckRecursive(RequiredCheck, errCode, m_Control_Container.Controls)
                ' Only ucDate, ucHelp, ucNumber, ucText and ucRTF take part here; other controls,
                ' ucCheckbox included, are never checked.
                Select Case m_Control_Container.GetType.Name
                    Case "ucDate"
                        With CType(m_Control_Container, Ixretro.ucDate)
                            If .ValueRequired = True And .ValueLock = False And .Value = "" And .Visible = True Then
                                ' The comparison is strict, so on equal TabIndex the control met
                                ' first in the collection stays; with empty fields at TabIndex 5
                                ' and 3, the one at 3 wins.
                                If m_minTabIndex > .TabIndex Then
                                    m_minTabIndex = .TabIndex
                                    m_ErrMessage = .ValueCaption
                                    m_Control = m_Control_Container
                                End If
                            End If
                        End With

                    Case "ucHelp"
                        With CType(m_Control_Container, Ixretro.ucHelp)
                            ' A manual-entry ucHelp is judged by its Value, any other ucHelp by
                            ' its ValueID. IIf evaluates both properties every time.
                            If .ValueRequired = True And .ValueLock = False And IIf(.ValueManual = True, .Value, .ValueID) = "" And .Visible = True Then
                                If m_minTabIndex > .TabIndex Then
                                    m_minTabIndex = .TabIndex
                                    m_ErrMessage = .ValueCaption
                                    m_Control = m_Control_Container
                                End If
                            End If
                        End With

                    Case "ucNumber"
                        With CType(m_Control_Container, Ixretro.ucNumber)
                            If .ValueRequired = True And .ValueLock = False And .Value = "" And .Visible = True Then
                                If m_minTabIndex > .TabIndex Then
                                    m_minTabIndex = .TabIndex
                                    m_ErrMessage = .ValueCaption
                                    m_Control = m_Control_Container
                                End If
                            End If
                        End With

                    Case "ucText"
                        With CType(m_Control_Container, Ixretro.ucText)
                            If .ValueRequired = True And .ValueLock = False And .Value = "" And .Visible = True Then
                                If m_minTabIndex > .TabIndex Then
                                    m_minTabIndex = .TabIndex
                                    m_ErrMessage = .ValueCaption
                                    m_Control = m_Control_Container
                                End If
                            End If
                        End With

                    Case "ucRTF"
                        With CType(m_Control_Container, Ixretro.ucRTF)
                            ' Unlike the others, ucRTF is skipped when ValueEnabled is False, not
                            ' when it is locked.
                            If .ValueRequired = True And .ValueEnabled = True And .Value = "" And .Visible = True Then
                                If m_minTabIndex > .TabIndex Then
                                    m_minTabIndex = .TabIndex
                                    m_ErrMessage = .ValueCaption
                                    m_Control = m_Control_Container
                                End If
                            End If
                        End With
                End Select
            Next
            'fehlerausgabe
            If RequiredCheck AndAlso Not IsNothing(m_Control) Then
                ' The control's caption is added in brackets only when it is not empty.
                C_MssgBox.ucMssgBox("Feld ist pflicht. " & IIf(m_ErrMessage = "", "", String.Format("  [{0}]", m_ErrMessage)), C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                m_Control.Focus()
                RequiredCheck = False
            End If
        End If
    End Sub

    Public Shared Sub SetHeightOfHeaderForm(ByRef provider As DevExpress.Skins.ISkinProvider)
        ' Changes FontDelta of the caption element on the skin that GetSkin returns.
        ' ForceDefaultLookAndFeelChanged then raises the change notification so controls redraw
        ' with the larger caption font.
        DevExpress.Skins.FormSkins.GetSkin(provider).Item(DevExpress.Skins.FormSkins.SkinFormCaption).Properties.Item("FontDelta") = 12
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub

    Public Shared Sub SetHeightOfHeaderRibbon(ByRef provider As DevExpress.Skins.ISkinProvider)
        DevExpress.Skins.RibbonSkins.GetSkin(provider).Item(DevExpress.Skins.RibbonSkins.SkinFormCaption).Properties.Item("FontDelta") = 12
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub

    Public Shared Function FormatColNum(EditMask As String) As RepositoryItemCalcEdit
        Dim lEdit As New RepositoryItemCalcEdit
        ' Removes the editor's first button, so the cell offers no button at index 0.
        lEdit.Buttons.RemoveAt(0)
        lEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        ' A mask with no "-" gets a ";" added, leaving an empty negative section, which DevExpress
        ' numeric masks treat as disallowing negative input. "n2" becomes "n2;", "n2;-n2" stays as
        ' it is. The display format keeps the unchanged mask.
        lEdit.Mask.EditMask = EditMask & IIf(InStr(EditMask, "-") = 0, ";", "")
        lEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        lEdit.DisplayFormat.FormatString = EditMask
        Return lEdit
    End Function

    Public Shared Function FormatColChc(t As Type) As RepositoryItemCheckEdit
        Dim lEdit As New RepositoryItemCheckEdit
        ' Checked and unchecked values are 1 and 0 converted to the column's type: for Integer
        ' that gives 1 and 0, for Boolean True and False, for String "1" and "0".
        lEdit.ValueChecked = Convert.ChangeType(1, t)
        lEdit.ValueUnchecked = Convert.ChangeType(0, t)
        Return lEdit
    End Function

    Public Shared Sub ColumnReadOnly(column As DevExpress.XtraGrid.Columns.GridColumn)
        ' Read-only cells take the colours of the skin's group-row element. With no skin or
        ' element the colours stay unchanged, but the editing flags below are still set.
        Dim skin = DevExpress.Skins.GridSkins.GetSkin(column.View.GridControl.LookAndFeel)
        If skin IsNot Nothing Then
            Dim element = skin(DevExpress.Skins.GridSkins.SkinGridGroupRow)
            If element IsNot Nothing Then
                column.AppearanceCell.BackColor = element.Color.BackColor
                column.AppearanceCell.BackColor2 = element.Color.BackColor2
                column.AppearanceCell.ForeColor = element.Color.ForeColor
            End If
        End If
        column.OptionsColumn.AllowEdit = False
        column.OptionsColumn.AllowFocus = False
        column.OptionsColumn.ReadOnly = True
        column.OptionsColumn.TabStop = False
    End Sub

    Public Shared Sub ErrorCell(ByRef e As RowCellCustomDrawEventArgs, ErrorIcon As ErrorType, ErrorIconText As String)

        ' Meant for a CustomDrawCell handler. The cell's editor view info gets the icon and its
        ' text, then CalcViewInfo with the event's Graphics lays the icon out again. e.Handled is
        ' not set, so default drawing uses the changed view info.
        Dim ki As BaseEditViewInfo = CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).ViewInfo
        ki.ErrorIconText = ErrorIconText
        ki.ShowErrorIcon = True
        ki.FillBackground = True
        ki.ErrorIcon = DXErrorProvider.GetErrorIconInternal(ErrorIcon)
        ki.CalcViewInfo(e.Graphics)
    End Sub

    Public Shared Sub AllMenuInVisible(ByRef e As PopupMenuShowingEventArgs)
        ' Column-header and footer summary menus keep their items but show none of them. Every
        ' other menu type is left alone.
        Select Case e.MenuType
            Case GridMenuType.Column
                With CType(e.Menu, GridViewColumnMenu)
                    For i = 0 To .Items.Count - 1
                        .Items(i).Visible = False
                    Next
                End With
            Case GridMenuType.Summary
                With CType(e.Menu, GridViewFooterMenu)
                    For i = 0 To .Items.Count - 1
                        .Items(i).Visible = False
                    Next
                End With
        End Select
    End Sub

    Public Shared Sub LockControls(value As Boolean, ParamArray gc() As DevExpress.XtraEditors.GroupControl)
        For i As Integer = 0 To gc.Length - 1
            ' Only direct children of each GroupControl are visited. Controls nested deeper are
            ' not locked, unlike in EnabledGroupBoxDX.
            For Each m_Control In gc(i).Controls
                Select Case m_Control.GetType.Name
                    Case "ucDate"
                        CType(m_Control, IxreTro.ucDate).ValueLock = value
                    Case "ucHelp"
                        CType(m_Control, IxreTro.ucHelp).ValueLock = value
                    Case "ucNumber"
                        CType(m_Control, IxreTro.ucNumber).ValueLock = value
                    Case "ucText"
                        CType(m_Control, IxreTro.ucText).ValueLock = value
                    Case "ucCheckbox"
                        CType(m_Control, IxreTro.ucCheckbox).ValueLock = value
                    Case "ucRTF"
                        CType(m_Control, IxreTro.ucRTF).ValueLock = value
                End Select
            Next
        Next
    End Sub

    Public Shared Function WriteToTempFile(str As String) As String

        ' GetTempFileName creates an empty file and returns its path; nothing here deletes it, so
        ' the caller must remove it. An empty str leaves the file empty. Closing the writer also
        ' closes the FileStream.
        Dim filename As String = System.IO.Path.GetTempFileName()

        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Append, System.IO.FileAccess.Write)
        Dim sw As New System.IO.StreamWriter(fs)
        sw.BaseStream.Seek(0, System.IO.SeekOrigin.End)
        If str <> "" Then sw.WriteLine(str)
        sw.Flush()
        sw.Close()

        Return filename

    End Function

    Public Shared Sub gvColumnFormat(ByRef Col As DevExpress.XtraGrid.Columns.GridColumn, Format As String)
        If Format <> "" Then
            ' Any format containing "0" makes the column numeric with a right-aligned header. Only
            ' the four exact patterns below become n0 to n3, so "#,##0.00" is made numeric but
            ' keeps its previous FormatString.
            If InStr(Format, "0") <> 0 Then
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                Select Case Format
                    Case "0"
                        Col.DisplayFormat.FormatString = "n0"
                    Case "0.0"
                        Col.DisplayFormat.FormatString = "n1"
                    Case "0.00"
                        Col.DisplayFormat.FormatString = "n2"
                    Case "0.000"
                        Col.DisplayFormat.FormatString = "n3"
                End Select
            ElseIf Format.ToUpper = "dd.mm.yyyy".ToUpper Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            End If
        End If
    End Sub

    Public Shared Function FormatString(Value As Object, FormatKey As String) As String
        Dim m_buffer As String = ""
        If Not IsDBNull(Value) Then
            If FormatKey = "" Then
                m_buffer = Value.ToString
            ElseIf Right(FormatKey, 1) = "0" Then
                Dim m_Value As Decimal
                If Decimal.TryParse(Value, m_Value) Then
                    m_buffer = Format(m_Value, FormatKey)
                End If
            Else
                Dim m_Value As Date
                If Date.TryParse(Value, m_Value) Then
                    m_buffer = Format(m_Value, FormatKey)
                End If
            End If
        End If
        Return m_buffer
    End Function

    Public Shared Function ResizeImage(image As System.Drawing.Image) As System.Drawing.Image
        ' Both sides are scaled by this factor and rounded by CInt: 1000×500 becomes 178×89. A
        ' side under 3 pixels rounds to 0, and the Bitmap constructor throws.
        Dim ratio As Single = 0.17777778
        ' Drawing uses a copy, so the caller's image is never disposed here. The caller owns both
        ' that image and the returned bitmap.
        Dim oBitmap As System.Drawing.Bitmap = New Bitmap(image)
        Dim nBitmap As System.Drawing.Bitmap = New Bitmap(CInt(oBitmap.Width * ratio), CInt(oBitmap.Height * ratio))
        Dim g = Graphics.FromImage(nBitmap)
        ' The picture is drawn 4 pixels narrower and shorter than the new bitmap, so a 4-pixel
        ' strip at the right and bottom keeps the bitmap's initial pixels.
        g.DrawImage(oBitmap, 0, 0, (nBitmap.Width - 4), (nBitmap.Height - 4))
        g.Dispose()
        oBitmap.Dispose()
        Return nBitmap
    End Function
End Class
