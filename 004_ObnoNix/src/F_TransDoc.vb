' Keeps image documents for one delivery number as Base64 text in an XML dataset next to the
' executable, and can add them from files or from a webcam still. Run stores the delivery and
' transport ids, fills the grid and the camera list, then blocks in ShowDialog. Start builds a
' DirectShow preview through GetInterfaces, CaptureVideo and SetupVideoWindow, drawing into
' peFoto. Save copies peFoto's pixels to a PNG, stores it through AddTransportDoc and tears the
' graph down in closeinterfaces. EnableButtons switches between idle and preview; during preview
' bbiClose is disabled, which also blocks closing the form and changing grid rows.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DirectShowLib

Public Class F_TransDoc

#Region "Webcam Api"
    ''' <summary>
    ''' Set to Running by CaptureVideo and ChangePreviewState and to Stopped by closeinterfaces;
    ''' ChangePreviewState reads it so Run is not called on a graph that is already running.
    ''' </summary>
    Dim CurrentState As PlayState = PlayState.Stopped
    ''' <summary>
    ''' Parsed from hex text, 0x8000 is 32768, so WM_GRAPHNOTIFY is 32769; GetInterfaces registers
    ''' that value with the graph and WndProc compares incoming messages against it.
    ''' </summary>
    Dim WM_APP As Integer = Convert.ToInt32("0X8000", 16)
    Public WM_GRAPHNOTIFY As Integer = WM_APP + 1
    ''' <summary>
    ''' These three media fields are casts of the same FilterGraph object made in GetInterfaces;
    ''' closeinterfaces sets them back to Nothing, and several handlers test for Nothing to tell
    ''' whether a preview graph exists.
    ''' </summary>
    Dim VideoWindow As IVideoWindow = Nothing
    Dim MediaControl As IMediaControl = Nothing
    Dim MediaEventEx As IMediaEventEx = Nothing
    Dim GraphBuilder As IGraphBuilder = Nothing
    Dim CaptureGraphBuilder As ICaptureGraphBuilder2 = Nothing
    ''' <summary>
    ''' Registers the graph in the running object table while a preview runs; closeinterfaces
    ''' disposes it and clears the field.
    ''' </summary>
    Dim rot As DsROTEntry = Nothing

    Public Enum PlayState
        Stopped
        Paused
        Running
        Init
    End Enum

    ''' <summary>
    ''' The GDI and user32 imports below are used only by the snapshot handlers to copy what
    ''' peFoto's window shows into a GDI bitmap.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("gdi32.dll", EntryPoint:="CreateCompatibleBitmap")>
    Private Shared Function CreateCompatibleBitmap(ByVal hdc As IntPtr, ByVal nWidth As Int32, ByVal nHeight As Int32) As IntPtr
    End Function

    Private Declare Function GetDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr

    Private Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As IntPtr

    Public Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal prmlngHDc As IntPtr) As IntPtr

    Public Declare Function SelectObject Lib "gdi32.dll" (ByVal prmlngHDc As IntPtr, ByVal hObject As IntPtr) As IntPtr

    Public Declare Auto Function BitBlt Lib "GDI32.DLL" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Int32) As Boolean

    ''' <summary>
    ''' LoadDeviceList calls this with driver indices 0, 1, 2 and so on until it returns False; the
    ''' name and version buffers are passed as strings of 100 spaces with a matching size of 100.
    ''' </summary>
    Public Declare Function capGetDriverDescriptionA Lib "avicap32.dll" (ByVal wDriver As System.Int16, ByVal lpszName As System.String, ByVal cbName As System.Int32, ByVal lpszVer As System.String, ByVal cbVer As System.Int32) As Boolean

    ''' <summary>
    ''' Every document operation reads this whole file again and writes it back through
    ''' C_DataSet.SaveDs, so no dataset is kept in memory between calls.
    ''' </summary>
    Dim strDsPath As String = System.Windows.Forms.Application.StartupPath.ToString & "\" & "Data_DispTrans.xml"

#End Region

#Region "Variable"
    ''' <summary>
    ''' LieferNr filters the grid rows and prefixes snapshot file names; TransGUID is only written
    ''' into new rows.
    ''' </summary>
    Private LieferNr As String
    Private TransGUID As String

#End Region
#Region "Jobs"

    ''' <summary>
    ''' The ids must be stored before RefreshGrid, because it filters by LieferNr. The call then
    ''' blocks in ShowDialog until the form closes, and the default-snapshot button is hidden every
    ''' time.
    ''' </summary>
    Sub Run(_LieferNr As String, _TransGUID As String)
        LieferNr = _LieferNr
        TransGUID = _TransGUID

        bbiStartDefault.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


        Call C_Help.SetFormProperties(Me, True)
        Call RefreshGrid()

        ' Replaces the picture editor's own right-click menu with an empty one.
        peFoto.Properties.ContextMenuStrip = New ContextMenuStrip


        ' The combo lists DirectShow video input device names. FindSelectedCaptureDevice later
        ' matches on this name, so two devices with the same name resolve to the first one
        ' enumerated. With no devices nothing is selected, and EnableButtons keeps Start disabled.
        Dim dev As DsDevice() = DsDevice.GetDevicesOfCat(FilterCategory.VideoInputDevice)
        Dim i As Integer
        For i = 0 To (dev.Length - 1)
            Me.cbeCamera.Properties.Items.Add(dev(i).Name)
        Next i
        If dev.Length > 0 Then
            Me.cbeCamera.SelectedIndex = 0
        End If
        Call EnableButtons(True)
        Me.ShowDialog()
    End Sub

#End Region

#Region "Daten"

    ''' <summary>
    ''' True is the idle state and False the preview state, in which only Stop and Save are enabled.
    ''' Example: idle with two cameras and an empty grid enables Start, Add and Close, while Open
    ''' and Delete stay disabled.
    ''' </summary>
    Private Sub EnableButtons(value As Boolean)
        bbiStart.Enabled = value And cbeCamera.Properties.Items.Count > 0
        bbiStop.Enabled = Not value
        bbiSave.Enabled = Not value
        bbiAdd.Enabled = value
        bbiOpen.Enabled = value And gvDoc.DataRowCount > 0
        bbiLoschen.Enabled = value And gvDoc.DataRowCount > 0
        bbiClose.Enabled = value
        cbeCamera.ReadOnly = Not value
    End Sub

    ''' <summary>
    ''' Rebuilds the grid on each call. It copies the rows for the current LieferNr into a fresh
    ''' three-column table, with DOKUMENT becoming NAME and DOKUMENT_FILE becoming FILE; bbiOpen and
    ''' gvDoc_FocusedRowChanged read those column names.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim dtD As New DataTable
        dtD.Columns.Add("GUID")
        dtD.Columns.Add("NAME")
        dtD.Columns.Add("FILE")


        'DataSet einlesen
        Dim dsD As New DataSet
        dsD.ReadXml(strDsPath)
        If dsD.Tables.Contains("TRANSPORT_DOKUMENTE") Then
            ' Single quotes are doubled so a delivery number containing an apostrophe stays inside
            ' the filter's string literal: O'Neil becomes 'O''Neil'.
            Dim drD() As DataRow = dsD.Tables("TRANSPORT_DOKUMENTE").Select("LIEFER_NR ='" & Replace(LieferNr, "'", "''") & "'")
            For i As Integer = 0 To drD.Count - 1
                dtD.Rows.Add(drD(i)("GUID"), drD(i)("DOKUMENT"), drD(i)("DOKUMENT_FILE"))
            Next

        End If

        gcDoc.DataSource = dtD

        'Set up the columns of the grid
        With gvDoc

            ' Only NAME is shown, with a caption and best-fit width; GUID and FILE stay hidden but
            ' remain readable for opening, deleting and previewing.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = "Name"
                        .Columns(i).Width = .Columns(i).GetBestWidth
                    Case Else
                        .OptionsCustomization.AllowColumnMoving = False
                        .Columns(i).Visible = False
                End Select

            Next

        End With
        gvDoc.ClearGrouping()
        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Rows are added in file order, so moving focus to the end selects the most recently added
        ' document, and the FocusedRowChanged handler previews it in peFoto.
        gvDoc.MoveLast()
        gvDoc.MoveNext()

    End Sub


#End Region
#Region "Event"
    ''' <summary>
    ''' Snapshot flow: freeze the preview, copy peFoto's pixels into a bitmap, write a timestamped
    ''' PNG to the default path, store it in the dataset, refresh the grid, tear the graph down and
    ''' return to idle. Each failure path also tears down, shows a message and returns to idle.
    ''' </summary>
    Private Sub bbiSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        ' Pausing first keeps the preview on a single frame while the pixels are copied.
        Me.MediaControl.Pause()

        Dim dc As IntPtr
        Dim ldc As IntPtr
        Dim bmp As Bitmap
        Dim bmpHandle As IntPtr

        Dim picName As String

        dc = GetDC(peFoto.Handle)
        ldc = CreateCompatibleDC(dc)
        Try
            ReleaseDC(peFoto.Handle, dc)

            dc = GetDC(peFoto.Handle)
            ldc = CreateCompatibleDC(dc)

            ' The bitmap is created compatible with the window's DC and selected into the memory
            ' DC, so BitBlt draws into it; FromHbitmap then builds a managed Bitmap from that
            ' handle.
            bmpHandle = CreateCompatibleBitmap(dc, peFoto.Width - 8, peFoto.Height)
            SelectObject(ldc, bmpHandle)
            BitBlt(ldc, 0, 0, peFoto.Width, peFoto.Height, dc, 0, 0, 13369376)

            bmp = Image.FromHbitmap(bmpHandle)

        Catch ex As Exception
            Call closeinterfaces()
            C_MssgBox.ucMssgBox("Fehler - Erhalten Bild" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Call EnableButtons(True)
            Exit Sub
        End Try

        ' The name is the delivery number, then day, month and four-digit year, then hours,
        ' minutes and seconds. Two snapshots taken in the same second get the same name, and
        ' FileMode.Create overwrites the first file.
        picName = "LieferNr_" & LieferNr & "_" & Now.ToString("ddMMyyyy_HHmmss") & ".png"

        Try
            ' Mono hands a path to libgdiplus as it is (no MONO_IOMAP): the file is written through a stream.
            Using fs As New FileStream(C_Help.GetDefaultPath() & picName, FileMode.Create)
                bmp.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        Catch ex As Exception
            Call closeinterfaces()
            C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Call EnableButtons(True)
            Exit Sub
        End Try

        ' The PNG is read back from disk, so the stored Base64 holds exactly the saved bytes; the
        ' file itself stays in the default path.
        Call AddTransportDoc(picName, FileToBinary(C_Help.GetDefaultPath() & picName))
        Call RefreshGrid()

        ' Teardown errors are swallowed here so the form still returns to the idle button state.
        Try
            Call closeinterfaces()
        Catch ex As Exception

        End Try
        Call EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Clip shows the live preview unscaled; gvDoc_FocusedRowChanged switches back to Squeeze for
    ''' stored images. LoadDeviceList counts drivers through the older capture API, separately from
    ''' the DirectShow list in the combo.
    ''' </summary>
    Private Sub bbiStart_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStart.ItemClick
        peFoto.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip

        If Me.LoadDeviceList = 0 Then
            C_MssgBox.ucMssgBox("Keine Kamera Geräte", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If
        ' Buttons switch to the preview state only when the graph started; on failure CaptureVideo
        ' has already restored the idle state.
        If CaptureVideo() Then
            Call EnableButtons(False)
        End If

    End Sub

    ''' <summary>
    ''' After teardown, RefreshGrid focuses the last row again, so peFoto goes back to showing a
    ''' stored image.
    ''' </summary>
    Private Sub bbiStop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStop.ItemClick
        Call closeinterfaces()
        peFoto.Image = Nothing
        Call EnableButtons(True)
        Call RefreshGrid()
    End Sub

    ''' <summary>
    ''' The chosen file is stored under its bare file name, with its whole content Base64-encoded.
    ''' Cancelling the dialog still re-evaluates the buttons.
    ''' </summary>
    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        ofd.FileName = ""
        ofd.Title = "Auswahl"
        ofd.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png|Bitmap|*.bmp|Jpeg|*.jpg|GIF|*.gif|PNG|*.png"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim strFile As String = ofd.FileName
            Dim fi As New IO.FileInfo(strFile)
            Call AddTransportDoc(fi.Name, FileToBinary(strFile))
            Call RefreshGrid()
        End If
        Call EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Looks up the focused row's GUID in the XML file, writes the decoded bytes to the default
    ''' path under the stored name and starts them through C_Shell.OpenInfo. A negative row handle
    ''' means no data row is focused.
    ''' </summary>
    Private Sub bbiOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpen.ItemClick
        If gvDoc.FocusedRowHandle < 0 Then Exit Sub

        Dim strGuid As String = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("GUID").ToString

        Dim dS As New DataSet
        dS.ReadXml(strDsPath)
        If dS.Tables.Contains("TRANSPORT_DOKUMENTE") Then

            Dim dRows() As DataRow = dS.Tables("TRANSPORT_DOKUMENTE").Select("GUID ='" & Replace(strGuid, "'", "''") & "'")
            If dRows.Count > 0 Then
                Try
                    ' A row with no stored content opens nothing.
                    If dRows(0).IsNull("DOKUMENT_FILE") Then Exit Sub
                    ' Any file with the same name already in the default path is overwritten by
                    ' WriteAllBytes.
                    Dim strfile As String = C_Help.GetDefaultPath() & gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("NAME").ToString
                    Dim binaryData() As Byte = Convert.FromBase64String(dRows(0)("DOKUMENT_FILE"))
                    File.WriteAllBytes(strfile, binaryData)
                    Process.Start(C_Shell.OpenInfo(strfile))
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                End Try
            End If

        End If
    End Sub
    ''' <summary>
    ''' Removes every row carrying the focused GUID; AddTransportDoc gives each row a new GUID, so
    ''' this is normally one row. The whole dataset is then saved and the grid rebuilt, without
    ''' asking for confirmation.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvDoc.FocusedRowHandle < 0 Then Exit Sub
        Dim strGuid As String = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("GUID").ToString

        Dim dS As DataSet = New DataSet
        dS.ReadXml(strDsPath)
        If dS.Tables.Contains("TRANSPORT_DOKUMENTE") Then
            Dim dRows() As DataRow = dS.Tables("TRANSPORT_DOKUMENTE").Select("GUID ='" & Replace(strGuid, "'", "''") & "'")
            For i As Integer = 0 To dRows.Count - 1
                dS.Tables("TRANSPORT_DOKUMENTE").Rows.Remove(dRows(i))
            Next
        End If
        ' Saved even when the table is missing, in which case the dataset is written back as it
        ' was read.
        Call C_DataSet.SaveDs(strDsPath, dS)
        Call RefreshGrid()

    End Sub

    ''' <summary>
    ''' Closing still passes through FormClosing, which refuses while a preview runs.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

#End Region
#Region "Webcam Api"
    ''' <summary>
    ''' Gets the graph interfaces, picks the selected camera or else the first enumerated one, adds
    ''' it to the graph, renders its preview pin, attaches the video window and runs. Any exception
    ''' returns False, shows the full exception text and restores the idle buttons; interfaces
    ''' already created stay in the fields until closeinterfaces.
    ''' </summary>
    Private Function CaptureVideo() As Boolean
        Dim bolOK As Boolean = True
        Dim cam As IBaseFilter = Nothing

        ' Get the interfaces
        Try
            Call GetInterfaces()

            ' tell the CaptureGraphBuilder2 to use the same graph they we use (but DirectShow does it automatically, not necessary).
            DsError.ThrowExceptionForHR(CaptureGraphBuilder.SetFiltergraph(GraphBuilder))

            'Find Selected Capture Device
            cam = FindSelectedCaptureDevice()

            ' When the selected name finds no device, FindSelectedCaptureDevice has already shown
            ' a message, and the first device of the category is used instead.
            If cam Is Nothing Then
                cam = FindCaptureDevice()
            End If


            ' "Video Capture" is the filter's name inside this graph only.
            DsError.ThrowExceptionForHR(GraphBuilder.AddFilter(cam, "Video Capture"))

            'Render The Stream
            DsError.ThrowExceptionForHR(CaptureGraphBuilder.RenderStream(PinCategory.Preview, MediaType.Video, cam, Nothing, Nothing))


            ' The graph holds its own reference after AddFilter, so the local reference can be
            ' released here.
            ' A camera that is no COM object (the stand-in on Linux) has no reference to release.
            If Marshal.IsComObject(cam) Then Marshal.ReleaseComObject(cam)
            'Setup The Video Window
            SetupVideoWindow()

            ' Registered before Run; closeinterfaces disposes this entry.
            rot = New DsROTEntry(GraphBuilder)
            DsError.ThrowExceptionForHR(Me.MediaControl.Run())
            CurrentState = PlayState.Running
        Catch ex As Exception
            bolOK = False
            C_MssgBox.ucMssgBox("Ein nicht behebbarer Fehler ist aufgetreten." & vbNewLine & vbNewLine & ex.ToString, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Call EnableButtons(True)

        End Try
        Return bolOK

    End Function
    ''' <summary>
    ''' Must run before any other graph call. SetNotifyWindow makes the graph post WM_GRAPHNOTIFY to
    ''' this form, and WndProc passes it on to HandleGraphEvent.
    ''' </summary>
    Private Sub GetInterfaces()
        GraphBuilder = New FilterGraph()
        CaptureGraphBuilder = New CaptureGraphBuilder2()

        MediaControl = CType(GraphBuilder, IMediaControl)
        VideoWindow = CType(GraphBuilder, IVideoWindow)
        MediaEventEx = CType(GraphBuilder, IMediaEventEx)

        Dim hr As Integer

        '    Set the window handle used to process graph events
        hr = MediaEventEx.SetNotifyWindow(Me.Handle, WM_GRAPHNOTIFY, IntPtr.Zero)
        DsError.ThrowExceptionForHR(hr)

    End Sub

    'Find webcam
    Function FindCaptureDevice() As IBaseFilter

        'System.Runtime.InteropServices.ComTypes.IEnumMoniker : In order to create a filter graph, we first nede to enum all the available video input devices on the system, and then select one to use.

        Dim capDevices As System.Runtime.InteropServices.ComTypes.IEnumMoniker = Nothing
        ' IEnumMoniker.Next fills an array, so a one-element array limits each request to a single
        ' moniker.
        Dim capDevice As System.Runtime.InteropServices.ComTypes.IMoniker() = New System.Runtime.InteropServices.ComTypes.IMoniker(0) {Nothing}
        Dim capFilter As Object = Nothing

        'A ICreateDevEnum is an interface that will enumerate all the devices of a given category
        Dim devEnum As ICreateDevEnum = New CreateDevEnum()

        'Create an enumerator for this category
        Dim hrEnum As Int32 = devEnum.CreateClassEnumerator(FilterCategory.VideoInputDevice, capDevices, 0)
        DsError.ThrowExceptionForHR(hrEnum)

        ' The device enumerator is only needed to create the class enumerator, so it is released
        ' right away.
        Marshal.ReleaseComObject(devEnum)

        If capDevices Is Nothing Then
            Throw New ApplicationException("Kein Video-Capture-Gerät erkannt wurde.")
        End If
        ' Next returns 0 only when it fetched all the monikers requested, here one; any other
        ' result, such as an empty category, throws.
        Dim hrNext As Int32 = capDevices.Next(capDevice.Length, capDevice, IntPtr.Zero)
        If hrNext <> 0 Then
            'capDevice remains null
            Throw New ApplicationException("Unfähig, Video-Capture-Gerät zugreifen!")
        Else
            'get the device filter name from the device moniker.
            capDevice(0).BindToObject(Nothing, Nothing, GetType(IBaseFilter).GUID, capFilter)

        End If

        ' The moniker and enumerator are released after binding; the bound filter is a separate
        ' object returned to the caller.
        Marshal.ReleaseComObject(capDevice(0))

        Marshal.ReleaseComObject(capDevices)
        Return CType(capFilter, IBaseFilter)
    End Function

    ''' <summary>
    ''' Binds the first device whose name compares equal to the combo's selected text, using
    ''' String.CompareTo (culture-sensitive). If none matches it shows an info message and returns
    ''' Nothing, and CaptureVideo then falls back.
    ''' </summary>
    Function FindSelectedCaptureDevice() As IBaseFilter
        Dim capFilter As Object = Nothing
        Dim drvGuid As Guid = GetType(IBaseFilter).GUID

        'get the selected video input device

        Dim ds As DsDevice() = DsDevice.GetDevicesOfCat(FilterCategory.VideoInputDevice)
        For Each d As DsDevice In ds
            If (d.Name.CompareTo(Me.cbeCamera.SelectedItem.ToString())) = 0 Then
                d.Mon.BindToObject(Nothing, Nothing, drvGuid, capFilter)
                Exit For
            End If

        Next
        If capFilter Is Nothing Then

            C_MssgBox.ucMssgBox("Lauf ausgewählte Kamera ist nicht möglich.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            Return Nothing
        Else
            Return CType(capFilter, IBaseFilter)
        End If

    End Function

    ''' <summary>
    ''' Makes the renderer's window a child of peFoto so the video appears inside the picture
    ''' editor; its style is set before sizing and showing.
    ''' </summary>
    Sub SetupVideoWindow()
        Dim hr As Int32

        hr = Me.VideoWindow.put_Owner(Me.peFoto.Handle)
        DsError.ThrowExceptionForHR(hr)
        hr = Me.VideoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipChildren)
        DsError.ThrowExceptionForHR(hr)

        ResizeVideoWindow()
        hr = Me.VideoWindow.put_Visible(OABool.True)
        DsError.ThrowExceptionForHR(hr)
    End Sub

    ''' <summary>
    ''' Graph notifications are drained first. While a video window exists, each message is also
    ''' forwarded to the renderer through NotifyOwnerMessage before normal processing.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = Me.WM_GRAPHNOTIFY Then
            HandleGraphEvent()
        End If

        If Not VideoWindow Is Nothing Then
            VideoWindow.NotifyOwnerMessage(m.HWnd, m.Msg, CType(m.WParam.ToInt32(), IntPtr), CType(m.LParam.ToInt32(), IntPtr))
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' GetEvent with a timeout of 0 returns nonzero once the queue is empty, which ends the loop.
    ''' Each event's parameters are freed, and no event code is acted on.
    ''' </summary>
    Sub HandleGraphEvent()
        Dim hr As Integer
        Dim evCode As EventCode
        Dim evParam1 As Integer
        Dim evParam2 As Integer

        If MediaEventEx Is Nothing Then
            Exit Sub
        End If

        ' Returns at once when no graph exists, because MediaEventEx is Nothing outside a preview.
        Do
            hr = MediaEventEx.GetEvent(evCode, evParam1, evParam2, 0)

            ' If the error is that I have no more events, this is OK 
            If hr <> 0 Then
                Exit Do
            End If

            hr = MediaEventEx.FreeEventParams(evCode, evParam1, evParam2)
            DsError.ThrowExceptionForHR(hr)

        Loop

    End Sub

    ''' <summary>
    ''' Order: stop the preview, stop notifications, hide and detach the video window from peFoto,
    ''' dispose the table entry, then release the interfaces. The null checks skip steps when no
    ''' graph was built, and release errors are swallowed.
    ''' </summary>
    Sub closeinterfaces()
        Dim hr As Int32

        ' Stop preview
        If MediaControl IsNot Nothing Then
            MediaControl.StopWhenReady()
        End If

        CurrentState = PlayState.Stopped

        ' Disable event callbacks
        If MediaEventEx IsNot Nothing Then
            hr = MediaEventEx.SetNotifyWindow(IntPtr.Zero, Me.WM_GRAPHNOTIFY, IntPtr.Zero)
        End If

        If VideoWindow IsNot Nothing Then
            ' Relinquish ownership (IMPORTANT!)
            hr = VideoWindow.put_Visible(OABool.False)

            ' The owner is reset after hiding, so the renderer no longer points at peFoto's window
            ' handle.
            hr = VideoWindow.put_Owner(IntPtr.Zero)
        End If

        If rot IsNot Nothing Then
            rot.Dispose()
            rot = Nothing
        End If
        Try
            ' Release DirectShow interfaces
            Marshal.ReleaseComObject(MediaControl)
            MediaControl = Nothing

            Marshal.ReleaseComObject(MediaEventEx)
            MediaEventEx = Nothing

            Marshal.ReleaseComObject(VideoWindow)
            VideoWindow = Nothing

            Marshal.ReleaseComObject(GraphBuilder)
            GraphBuilder = Nothing

            Marshal.ReleaseComObject(CaptureGraphBuilder)
            CaptureGraphBuilder = Nothing

        Catch ex As Exception

        End Try

    End Sub

    'Resize The Preview Window
    Sub ResizeVideoWindow()
        ' Sizes the video to peFoto's client area; it runs from SetupVideoWindow and on every form
        ' resize.
        If Me.VideoWindow IsNot Nothing Then
            'Resize the video preview window to match owner window size
            Me.VideoWindow.SetWindowPosition(0, 0, Me.peFoto.ClientSize.Width, Me.peFoto.ClientSize.Height)
        End If
    End Sub

    'Manage The DisplaiPreview Mode
    Sub ChangePreviewState(ByVal showVideo As Boolean)
        ' If the media control interface isn't ready, don't call it
        If MediaControl Is Nothing Then
            Exit Sub
        End If

        ' Minimizing stops the preview, and restoring to Normal runs it again only if it is not
        ' already running; Maximized leaves the state unchanged.
        If showVideo Then
            If Me.CurrentState <> PlayState.Running Then
                'Start previewing video data
                Me.MediaControl.Run()
                CurrentState = PlayState.Running
            End If
        Else
            'Stop previewing video data
            Me.MediaControl.StopWhenReady()
            CurrentState = PlayState.Stopped
        End If
    End Sub

    ''' <summary>
    ''' Counts drivers by querying indices until the call fails. Example: with two drivers, indices
    ''' 0 and 1 succeed and 2 fails, so 2 is returned. The returned names are not used, and a count
    ''' of 0 stops Start.
    ''' </summary>
    Private Function LoadDeviceList() As Integer

        Dim strcamName As String
        Dim strcamVer As String
        Dim hasmore As Boolean
        Dim camcount As Integer = 0
        strcamName = Space(100)
        strcamVer = Space(100)
        Dim camIndex As System.Int16 = 0
        Do
            hasmore = capGetDriverDescriptionA(camIndex, strcamName, 100, strcamVer, 100)
            If hasmore Then
                camcount += 1
            End If
            camIndex += 1
        Loop While hasmore

        Return camcount
    End Function

    ''' <summary>
    ''' While a preview runs, bbiClose is disabled, so closing is cancelled until Stop or Save
    ''' returns to idle; otherwise the graph is torn down first.
    ''' </summary>
    Private Sub F_TransDoc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Me.bbiClose.Enabled = False Then
            e.Cancel = True
            Exit Sub
        End If

        closeinterfaces()

    End Sub

    Private Sub F_TransDoc_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Besides stopping or resuming the graph, this keeps the video window matched to peFoto's new
    ''' size.
    ''' </summary>
    Private Sub F_TransDoc_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            ChangePreviewState(False)
        ElseIf Me.WindowState = FormWindowState.Normal Then
            ChangePreviewState(True)
        End If

        ResizeVideoWindow()

    End Sub


    ''' <summary>
    ''' A double-click runs the same handler as the Open button.
    ''' </summary>
    Private Sub gvDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvDoc.DoubleClick
        Call bbiOpen.PerformClick()
    End Sub


    ''' <summary>
    ''' Decodes the focused row's Base64 FILE column into an image for peFoto, with Squeeze fitting
    ''' it to the editor. When no data row is focused, the current image is left as it is.
    ''' </summary>
    Private Sub gvDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDoc.FocusedRowChanged
        Dim DR As DataRow = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)
        If gvDoc.FocusedRowHandle >= 0 Then
            peFoto.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
            Dim binaryData() As Byte = Convert.FromBase64String(DR("FILE"))
            Dim img As Image
            img = Image.FromStream(New IO.MemoryStream(binaryData))
            peFoto.Image = img
        End If


        DR = Nothing

    End Sub

    ''' <summary>
    ''' Row changes are refused while a preview runs, so the live video is not replaced by a stored
    ''' image.
    ''' </summary>
    Private Sub gvDoc_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvDoc.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub


    ''' <summary>
    ''' Read-modify-write on the XML file. It creates the table and any of the five columns that are
    ''' missing, so an empty or older file gains the schema. It then appends a row with a new GUID
    ''' and saves the whole dataset. The second argument is Base64 content, not a path.
    ''' </summary>
    Private Sub AddTransportDoc(fileName As String, file As String)
        'Create the table is not exist
        Dim ds As New DataSet
        ds.ReadXml(strDsPath)
        If ds.Tables.Contains("TRANSPORT_DOKUMENTE") = False Then
            ds.Tables.Add("TRANSPORT_DOKUMENTE")
        End If
        With ds.Tables("TRANSPORT_DOKUMENTE")
            If .Columns.Contains("TRANSPORT_GUID") = False Then
                .Columns.Add(C_DataSet.NewColumn("TRANSPORT_GUID", "System.String"))
            End If
            If .Columns.Contains("LIEFER_NR") = False Then
                .Columns.Add(C_DataSet.NewColumn("LIEFER_NR", "System.String"))
            End If
            If .Columns.Contains("GUID") = False Then
                .Columns.Add(C_DataSet.NewColumn("GUID", "System.String"))
            End If
            If .Columns.Contains("DOKUMENT") = False Then
                .Columns.Add(C_DataSet.NewColumn("DOKUMENT", "System.String"))
            End If
            If .Columns.Contains("DOKUMENT_FILE") = False Then
                .Columns.Add(C_DataSet.NewColumn("DOKUMENT_FILE", "System.String"))
            End If
        End With


        If ds.Tables.Contains("TRANSPORT_DOKUMENTE") Then
            With ds.Tables("TRANSPORT_DOKUMENTE")
                Dim dr As DataRow

                dr = .NewRow
                dr("TRANSPORT_GUID") = TransGUID
                dr("LIEFER_NR") = LieferNr
                dr("GUID") = System.Guid.NewGuid.ToString
                dr("DOKUMENT") = fileName
                dr("DOKUMENT_FILE") = file

                .Rows.Add(dr)
                ' Marks the new row unchanged before the dataset is written.
                .AcceptChanges()
            End With

        End If
        Call C_DataSet.SaveDs(strDsPath, ds)
    End Sub

    ''' <summary>
    ''' Returns the file's bytes as Base64, or an empty string when the file does not exist, and
    ''' that empty string is then stored as the content. Example: 3 bytes become 4 Base64
    ''' characters.
    ''' </summary>
    Shared Function FileToBinary(strFilePath As String) As String
        Dim base64String As String = ""
        'Check if file exists, otherwise return empty string
        If File.Exists(strFilePath) Then
            Dim fStream = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            Dim bytes(CInt(fStream.Length) - 1) As Byte
            fStream.Read(bytes, 0, fStream.Length)
            fStream.Close()
            base64String = Convert.ToBase64String(bytes)
        End If

        Return base64String
    End Function


    ''' <summary>
    ''' Same snapshot flow as bbiSave, but it copies a fixed 800 by 600 region and saves the PNG by
    ''' path; Run hides this button.
    ''' </summary>
    Private Sub bbiStartDefault_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStartDefault.ItemClick
        Me.MediaControl.Pause()

        Dim dc As IntPtr
        Dim ldc As IntPtr
        Dim bmp As Bitmap
        Dim bmpHandle As IntPtr

        Dim picName As String

        dc = GetDC(peFoto.Handle)
        ldc = CreateCompatibleDC(dc)
        Try
            ReleaseDC(peFoto.Handle, dc)

            dc = GetDC(peFoto.Handle)
            ldc = CreateCompatibleDC(dc)

            bmpHandle = CreateCompatibleBitmap(dc, peFoto.Width - 8, peFoto.Height)
            SelectObject(ldc, bmpHandle)
            BitBlt(ldc, 0, 0, 800, 600, dc, 0, 0, 13369376)

            bmp = Image.FromHbitmap(bmpHandle)

        Catch ex As Exception
            Call closeinterfaces()
            C_MssgBox.ucMssgBox("Fehler - Erhalten Bild" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Call EnableButtons(True)
            Exit Sub
        End Try

        picName = "LieferNr_" & LieferNr & "_" & Now.ToString("ddMMyyyy_HHmmss") & ".png"

        Try
            bmp.Save(C_Help.GetDefaultPath() & picName, System.Drawing.Imaging.ImageFormat.Png)
        Catch ex As Exception
            Call closeinterfaces()
            C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Call EnableButtons(True)
            Exit Sub
        End Try

        Call AddTransportDoc(picName, FileToBinary(C_Help.GetDefaultPath() & picName))
        Call RefreshGrid()

        Try
            Call closeinterfaces()
        Catch ex As Exception

        End Try
        Call EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Opens the device in its own FilterGraph and walks the media types of its capture pin. It
    ''' keeps the frame sizes of formats with the highest bit depth seen so far. Example: 16-bit
    ''' 640x480, then 24-bit 320x240 and 24-bit 640x480, yields only the two 24-bit sizes. Any
    ''' exception yields an empty list.
    ''' </summary>
    Public Function GetAllAvailableResolution(ByVal vidDev As DsDevice) As List(Of Point)

        Try
            'Set all requied variables
            Dim maxLength As Integer = 0
            Dim maxBitCount As Integer = 0
            Dim vidFilter As IBaseFilter = Nothing
            Dim filterGraph2 As IFilterGraph2 = TryCast(New FilterGraph(), IFilterGraph2) ' Now get the filter to get max supported resolution
            filterGraph2.AddSourceFilterForMoniker(vidDev.Mon, Nothing, vidDev.Name, vidFilter)
            Dim capturePinOfVideoDevice As IPin = DsFindPin.ByCategory(vidFilter, PinCategory.Capture, 0)
            Dim AllResolution As List(Of Point) = New List(Of Point)()
            Dim vih As New VideoInfoHeader()
            Dim mtEnum As IEnumMediaTypes = Nothing
            capturePinOfVideoDevice.EnumMediaTypes(mtEnum)
            Dim mediaTypes As AMMediaType() = New AMMediaType(0) {}
            Dim fetched As IntPtr = IntPtr.Zero
            mtEnum.[Next](1, mediaTypes, fetched)
            C_MssgBox.ucMssgBox(fetched.ToString & " - fetched", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            ' The loop ends when Next fetches no further media type.
            While fetched <> IntPtr.Zero AndAlso mediaTypes(0) IsNot Nothing
                C_MssgBox.ucMssgBox("som tu", C_MssgBox.ucMssgBoxTyp.OKOnly, "", "") ' Get Media type info
                Marshal.PtrToStructure(mediaTypes(0).formatPtr, vih)
                ' Formats whose bitmap header size or bit count is zero are skipped.
                If vih.BmiHeader.Size <> 0 AndAlso vih.BmiHeader.BitCount <> 0 Then
                    C_MssgBox.ucMssgBox("if", C_MssgBox.ucMssgBoxTyp.OKOnly, "", "")
                    ' A deeper bit depth discards the sizes collected at lower depths and resets
                    ' the largest side seen.
                    If vih.BmiHeader.BitCount > maxBitCount Then
                        AllResolution.Clear()
                        maxLength = 0
                        maxBitCount = vih.BmiHeader.BitCount
                    End If

                    AllResolution.Add(New Point(vih.BmiHeader.Width, vih.BmiHeader.Height))

                    If vih.BmiHeader.Width > maxLength OrElse vih.BmiHeader.Height > maxLength Then
                        C_MssgBox.ucMssgBox("max", C_MssgBox.ucMssgBoxTyp.OKOnly, "", "")
                        maxLength = Math.Max(vih.BmiHeader.Width, vih.BmiHeader.Height)
                    End If
                End If

                mtEnum.[Next](1, mediaTypes, fetched)
            End While

            Return AllResolution
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.ToString, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Return New List(Of Point)()
        End Try
    End Function
#End Region
End Class
