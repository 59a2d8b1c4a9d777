Option Strict On
Option Explicit On 

Public Class frmImage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim m_FileName As String
    Dim m_DocumentNumber As Long
    Dim m_InitialTop As Long          ' Initial top.
    Dim m_IsUntitled As Boolean       ' Image is untitled.
    Dim m_OverlayIsInitialized As Boolean
    Dim m_OverlayVisible As Boolean = False
    ''' <summary>
    ''' Zoom step with a sign: values of 1 or more multiply the image, and -n shrinks it to 1/n.
    ''' Example: -4 displays at 0.25.
    ''' </summary>
    Dim m_NumZoom As Double = 1
    Dim m_FillDisplay As Boolean = False
    Dim m_IsROISet As Boolean = False

    Private Const SIZE_PANE As Integer = 0
    Private Const ZOOM_PANE As Integer = 1
    Private Const ROI_PANE As Integer = 2

    Private Const MAX_ZOOM_FACTOR As Double = 16
    Private Const MIN_ZOOM_FACTOR As Double = 0.0625

    Private Sub frmImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hide Left graphic context.
        GraphicContextLeft.Visible = False

        ' Hide Right graphic context.
        GraphicContextRight.Visible = False

        ' Hide image buffer.
        ImageBuffer.Visible = False

        ' No overlay is initialized yet.
        m_OverlayIsInitialized = False

        ' Hide the overlay.
        Display.OverlayVisible = False

        ' We do not have any changes yet.
        ImageModified(False)

        ' Event to track ROI changes.
        Display.ROIChangeEvent = True
        ' The ROI status panel and m_IsROISet only change through these events.
        Display.ROIChangeEndEvent = True
    End Sub

    Private Sub frmImage_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Delete the ROI change events.
        Display.ROIChangeEvent = False
        Display.ROIChangeEndEvent = False

        ' Are there any images to save?
        If Not (QuerySaveImage()) Then
            ' The form stays open when the user cancels the save prompt.
            e.Cancel = True
            Display.ROIChangeEvent = True
            Display.ROIChangeEndEvent = True
        Else
            ' Stop image processing.
            If Display.IsAllocated = True Then
                ' HaltDigitizer is raised before the display is freed. Freeing only happens for an
                ' allocated display.
                RaiseEvent HaltDigitizer()

                Display.Free()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub frmDisplay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Disposing = False Then
            ' Resize the display.
            ResizeDisplay()
        End If
    End Sub

    Private Sub Display_ScrollHorizontal(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDisplayEvents_ScrollHorizontalEvent) Handles Display.ScrollHorizontal
        ' Events with a page size of 0 or less are ignored and leave the bar untouched. Setting
        ' Value also raises ValueChanged, which writes the same value back to PanX.
        If e.largeChangeValue > 0 Then
            With HScrollBar
                ' Value must lie within the bar's Minimum to Maximum range, or WinForms throws.
                ' ResizeDisplay sets Maximum to the image size.
                .Value = e.value
                .LargeChange = e.largeChangeValue
                .Enabled = CBool(e.enabled)
            End With
        End If
    End Sub

    Private Sub Display_ScrollVertical(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDisplayEvents_ScrollVerticalEvent) Handles Display.ScrollVertical
        If e.largeChangeValue > 0 Then
            With VScrollBar
                .Value = e.value
                .LargeChange = e.largeChangeValue
                .Enabled = CBool(e.enabled)
            End With
        End If
    End Sub

    Private Sub HScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar.ValueChanged
        Display.PanX = HScrollBar.Value
    End Sub

    Private Sub VScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar.ValueChanged
        Display.PanY = VScrollBar.Value
    End Sub

    Private Sub Display_ROIChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Display.ROIChange
        With ImageStatusBar.Panels(ROI_PANE)
            .Text = "ROI: (" & Display.RegionOfInterest.ImageOffsetX & "," & Display.RegionOfInterest.ImageOffsetY & ")" & "->(" & Display.RegionOfInterest.ImageSizeX & "," & Display.RegionOfInterest.ImageSizeY & ")"
        End With

        ' Any ROI change marks it as set, which enables IsSaveROIAsEnabled.
        m_IsROISet = True
    End Sub

    Private Sub Display_ROIChangeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Display.ROIChangeEnd
        Select Case Display.RegionOfInterest.ResetMode
            ' Only the output and both reset modes clear the ROI when the drag ends.
            Case Matrox.ActiveMIL.DispROIResetModeConstants.ImResetROIOutput, Matrox.ActiveMIL.DispROIResetModeConstants.ImResetROIBoth

                With ImageStatusBar.Panels(ROI_PANE)
                    .Text = "No ROI Set"
                End With

                m_IsROISet = False

        End Select
    End Sub

    ' Owner system.
    <CLSCompliant(False)> _
    Public WriteOnly Property OwnerSystem() As Matrox.ActiveMIL.ISystem       ' <---- Write-only property
        Set(ByVal Value As Matrox.ActiveMIL.ISystem)

            ' Set the owner system.
            Display.OwnerSystem = Value
            ' All four controls are given the same system. This must happen before
            ' AllocateDisplay, NewImage or InitializeOverlay allocate them.
            ImageBuffer.OwnerSystem = Value
            GraphicContextLeft.OwnerSystem = Value
            GraphicContextRight.OwnerSystem = Value

        End Set
    End Property

    ' Allocate the display.
    Public Sub AllocateDisplay()

        Display.Allocate()

        ResizeDisplay()

    End Sub
    Private Sub ResizeDisplay()
        Dim newWidth As Integer
        Dim newHeight As Integer

        ' In fill mode the display takes the whole client area above the status bar, and the
        ' scroll bars are hidden.
        If m_FillDisplay Then

            ' Find the display dimensions.
            newWidth = ClientSize.Width
            newHeight = ClientSize.Height - ImageStatusBar.Height

            ' Hide the scroll bars.
            VScrollBar.Visible = False
            HScrollBar.Visible = False
            lblSeparator.Visible = False

        Else

            ' Display the scroll bars.
            VScrollBar.Visible = True
            HScrollBar.Visible = True
            lblSeparator.Visible = True

            ' Find the display dimensions.
            newWidth = ClientSize.Width - VScrollBar.Width
            ' Example with the designer sizes (client 464 x 462, bars 17, status bar 18): the
            ' display gets 447 x 425.
            newHeight = ClientSize.Height - HScrollBar.Height - _
                        ImageStatusBar.Height - 2

        End If

        ' Place the horizontal scroll bar.
        HScrollBar.Top = newHeight
        HScrollBar.Width = newWidth

        ' Place the vertical scroll bar.
        VScrollBar.Left = newWidth
        VScrollBar.Height = newHeight

        ' Place the no zoom control between the scroll bars.
        lblSeparator.Left = newWidth
        lblSeparator.Top = newHeight

        ' Place the display
        Display.Width = newWidth
        Display.Height = newHeight
        ' Tag stays Nothing until ImageModified has run, so the scroll maxima are only taken from
        ' the buffer after that call.
        If ImageBuffer.Tag IsNot Nothing Then

            ' Read image to display the first image.
            HScrollBar.Maximum = ImageBuffer.SizeX
            VScrollBar.Maximum = ImageBuffer.SizeY
        End If

    End Sub

    ' Fill the display.
    Public Sub ToggleFillDisplay()
        Dim ZoomTmp As Double

        ' Switch FillDisplay.
        m_FillDisplay = Not (m_FillDisplay)

        ' Go into the fill mode.
        Display.FillDisplay = m_FillDisplay

        ' Leaving fill mode re-applies the stored zoom step, converted with the same signed rule
        ' used by ZoomIn and ZoomOut.
        If m_FillDisplay = False Then

            ' Already zoom?
            If m_NumZoom >= 0 Then
                ZoomTmp = m_NumZoom
            Else
                ZoomTmp = -1 / m_NumZoom
            End If

            ' Zoom in y direction.
            Display.Zoom(ZoomTmp, ZoomTmp, False)
        End If

        ' Place the display.
        ResizeDisplay()

        ' Update the display.
        Display.Update()
    End Sub

    Public Function IsDisplayFilled() As Boolean
        ' Return the status of the image.
        Return m_FillDisplay
    End Function

    Public Function IsDisplayPaned() As Boolean
        Dim Paned_Return As Boolean = True
        ' True when either pan offset is nonzero.
        If Display.PanX = 0 And Display.PanY = 0 Then Paned_Return = False
        Return Paned_Return
    End Function

    Public Function IsDisplayZoomed() As Boolean
        ' Return the zoom status.
        Return (CanZoomOne())
    End Function

    ' New image.
    Public Function NewImage(ByVal lSizeX As Integer, ByVal lSizeY As Integer, ByVal lNumberOfBands As Integer, ByVal lDocumentNumber As Integer) As String
        Dim ErrorMsg As String
        Dim ErrorException As Exception

        ' Returns Nothing on success, or else the exception message, so callers test the result
        ' for Nothing.
        Try

            ' Set the image information.
            m_DocumentNumber = lDocumentNumber

            If CType(ImageBuffer.OwnerSystem, Matrox.ActiveMIL.ISystem).SystemType = 1000 Then

                ' Disable grab operation for this system type.
                ImageBuffer.CanGrab = False

            End If

            ' Allocate the image buffer.
            ImageBuffer.SizeX = lSizeX
            ImageBuffer.SizeY = lSizeY
            ' Example: a 640 x 480 image with 17 pixel scroll bars and an 18 pixel status bar
            ' gives Width 665 and Height 551.
            Width = ImageBuffer.SizeX + VScrollBar.Width + 8
            Height = ImageBuffer.SizeY + HScrollBar.Height + ImageStatusBar.Height + 36
            ImageBuffer.NumberOfBands = lNumberOfBands
            ImageBuffer.Allocate()

            ' Clear the image.
            ImageBuffer.Clear(0)

            ' State that no change was done to the image.
            ImageModified(False)

            ' Set the default name
            ChangeFileName("")

        Catch ErrorException
            ' Give back the error.
            ErrorMsg = ErrorException.Message
            Return ErrorMsg

        End Try

        ' Return nothing.
        Return Nothing

    End Function

    ' New image with a Filename.
    Public Function NewImageWithFileName(ByVal sFileName As String) As String
        Dim ErrorMsg As String
        Dim ErrorException As Exception

        Try

            If CType(ImageBuffer.OwnerSystem, Matrox.ActiveMIL.ISystem).SystemType = 1000 Then

                ' Disable grab operation for this system type.
                ImageBuffer.CanGrab = False

            End If

            ' Just load the image.
            ImageBuffer.Load(sFileName, True)

            Width = ImageBuffer.SizeX + VScrollBar.Width + 8
            Height = ImageBuffer.SizeY + HScrollBar.Height + ImageStatusBar.Height + 36

            ' Verify if the image was loaded.
            If ImageBuffer.CanDisplay Then

                ' State that no change was done to the image.
                ImageModified(False)

                ' Assign the new file name.
                ChangeFileName(sFileName)

            Else

                ' Generate an exception.
                Throw New Exception("Not enought memory to load this image.")

            End If

        Catch ErrorException
            ' Give back the error.
            ErrorMsg = ErrorException.Message
            Return ErrorMsg

        End Try

        ' Return nothing.
        Return Nothing
    End Function

    ' Save an image.
    Public Function SaveImage(Optional ByVal SaveAs As Boolean = False, Optional ByVal UseROIImage As Boolean = False) As Boolean
        Dim ParentForm As MMultipleDocument = CType(Me.MdiParent, MMultipleDocument)
        Dim Saved_Return As Boolean = True
        Dim ROIImage As Object

        ' Listeners get HaltDigitizer before the dialog opens, even if the user then cancels.
        RaiseEvent HaltDigitizer()

        ' Check which type of save need to be executed.
        If m_FileName = "" Or SaveAs = True Or UseROIImage = True Then

            ' If first time, fill the destination path.
            ParentForm.MainSaveFileDialog.Filter = "MIL files (*.mim)|*.mim" & _
                                                   "|BMP files (*.bmp)|*.bmp" & _
                                                   "|TIF files (*.tif)|*.tif" & _
                                                   "|All files (*.*)|*.*"

            If m_IsUntitled = True Then
                ParentForm.MainSaveFileDialog.FileName = "Untitled" & CStr(m_DocumentNumber) & ".mim"
            Else
                ParentForm.MainSaveFileDialog.FileName = m_FileName
            End If

            ' Show the save dialog box.
            If ParentForm.MainSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then

                ' Cancelling the dialog is the only way this returns False. Errors thrown by Save
                ' reach the caller.
                Return False
            End If

            ' Change the file name.
            If Not UseROIImage Then ChangeFileName(ParentForm.MainSaveFileDialog.FileName)

            ' Select the file format.
            Select Case ParentForm.MainSaveFileDialog.FilterIndex
                Case 1
                    ImageBuffer.FileFormat = Matrox.ActiveMIL.ImFileFormatConstants.M_MIL

                Case 2
                    ImageBuffer.FileFormat = Matrox.ActiveMIL.ImFileFormatConstants.M_BMP

                Case 3
                    ImageBuffer.FileFormat = Matrox.ActiveMIL.ImFileFormatConstants.M_TIFF

                ' Picking "All files" leaves FileFormat as it was.
                Case Else
            End Select

        End If

        ' Save the image.
        If UseROIImage Then
            ' The child image covers just the ROI rectangle: offset and size taken from the
            ' display.
            ROIImage = ImageBuffer.CreateChildImage(Matrox.ActiveMIL.ImBandConstants.M_ALL_BANDS, Display.RegionOfInterest.ImageOffsetX, Display.RegionOfInterest.ImageOffsetY, Display.RegionOfInterest.ImageSizeX, Display.RegionOfInterest.ImageSizeY)
            CType(ROIImage, Matrox.ActiveMIL.IImage).Save(ParentForm.MainSaveFileDialog.FileName)
        Else
            ImageBuffer.Save(m_FileName)
        End If


        ' State that no change was done to the image.
        If Not UseROIImage Then ImageModified(False)

        Return Saved_Return

    End Function

    ' The image was modified.
    Public Sub ImageModified(ByVal Status As Boolean)
        ' Tag holds the modified flag as a boxed Boolean. While Tag is still Nothing, CBool in
        ' IsModified gives False.
        ImageBuffer.Tag = CObj(Status)
        With ImageStatusBar
            .Panels(SIZE_PANE).Text = "Size: " & CStr(ImageBuffer.SizeX) & " x " & CStr(ImageBuffer.SizeY)
            ' This panel shows only ZoomY. Display_ZoomEvent later rewrites it with both axes.
            .Panels(ZOOM_PANE).Text = "Zoom: " & CStr(Display.ZoomY)
        End With
    End Sub

    ' Return the status of the image.
    Public Function IsModified() As Boolean

        ' Return the status of the image.
        Return CBool(ImageBuffer.Tag)

    End Function

    ' Check if I need to save the image.
    Public Function QuerySaveImage() As Boolean
        Dim QuerySaveImage_Return As Boolean = True
        Dim Status As MsgBoxResult
        Dim strMessage As String
        ' An unmodified image returns True without asking.
        If IsModified() = True Then

            ' If first time, fill the destination path.
            If m_FileName = "" Then

                ' Create a title for the mess box.
                strMessage = "Image" & m_DocumentNumber.ToString & " was changed, do you wish to save it?"

            Else

                strMessage = m_FileName & " was changed, do you wish to save it?"
            End If

            Status = MsgBox(strMessage, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or _
                                                            MsgBoxStyle.Question)

            ' Check if we need to save the image.
            If Status = MsgBoxResult.Yes Then
                QuerySaveImage_Return = SaveImage()

            ElseIf Status = MsgBoxResult.Cancel Then
                ' Only a Cancel answer returns False, which makes frmImage_Closing keep the window
                ' open.
                QuerySaveImage_Return = False

            End If
        End If
        Return QuerySaveImage_Return
    End Function

    ' Change the file name.
    Private Sub ChangeFileName(ByVal NewName As String)

        ' An empty name marks the image untitled. SaveImage then proposes Untitled plus the
        ' document number with a .mim extension.
        If NewName = "" Then
            m_FileName = ""
            Me.Text = "[Untitled#" & CStr(m_DocumentNumber) & "]"
            m_IsUntitled = True

        Else

            ' Assign the new name.
            m_FileName = NewName
            Me.Text = m_FileName
            m_IsUntitled = False
        End If

    End Sub

    ' Initialize the overlay.
    Public Sub InitializeOverlay()
        Dim GraphicContextLeftWidth As Integer
        Dim GraphicContextLeftHeight As Integer
        Dim GraphicContextLeftPaletteIndex As Integer
        Dim GraphicContextRightPaletteIndex As Integer

        ' Enable write in the temporary buffer.
        Display.OverlayWriting = True

        ' Allocate an overlay context.
        GraphicContextLeft.OwnerSystem = ImageBuffer.OwnerSystem
        GraphicContextRight.OwnerSystem = ImageBuffer.OwnerSystem
        GraphicContextLeft.Allocate()
        GraphicContextRight.Allocate()

        ' Override the default palette of the display?
        If Display.OverlayImage.NumberOfBands = 1 Then
            With Display.LUT
                ' Create our palette.
                .GenerateRamp(0, 0, 255, 255)
                ' ToOle packs the colour as red in the low byte, the same layout RGB produces for
                ' entries 3 and 4.
                GraphicContextLeftPaletteIndex = System.Drawing.ColorTranslator.ToOle(GraphicContextLeft.ForegroundColor)
                GraphicContextRightPaletteIndex = System.Drawing.ColorTranslator.ToOle(GraphicContextRight.ForegroundColor)
                .GenerateColor(1, 1, System.Convert.ToUInt32(GraphicContextLeftPaletteIndex))
                .GenerateColor(2, 2, System.Convert.ToUInt32(GraphicContextRightPaletteIndex))
                .GenerateColor(3, 3, System.Convert.ToUInt32(RGB(255, 0, 0)))
                .GenerateColor(4, 4, System.Convert.ToUInt32(RGB(255, 255, 0)))
            End With
            Display.LUTEnabled = True


        End If

        ' Erase the display overlay.
        Display.ClearOverlay(Matrox.ActiveMIL.DispClearOverlayConstants.M_DEFAULT)

        ' Finally, show the overlay.
        Display.OverlayVisible = True

        ' Draw the cross.
        GraphicContextLeftWidth = Display.OverlayImage.SizeX
        GraphicContextLeftHeight = Display.OverlayImage.SizeY
        With GraphicContextLeft
            .DrawingRegion.CenterX = System.Convert.ToInt32(GraphicContextLeftWidth / 4.0)
            .DrawingRegion.CenterY = System.Convert.ToInt32(GraphicContextLeftHeight / 4.0)
            .Text("ActiveMIL Overlay")
            .DrawingRegion.CenterX = System.Convert.ToInt32(GraphicContextLeftWidth / 4.0 - 2)
            .Rectangle(False, 0)
        End With
        With GraphicContextRight
            .DrawingRegion.CenterX = System.Convert.ToInt32((GraphicContextLeftWidth * 3) / 4.0)
            .DrawingRegion.CenterY = System.Convert.ToInt32(GraphicContextLeftHeight / 4.0)
            .Text("ActiveMIL Overlay")
            .DrawingRegion.CenterX = System.Convert.ToInt32((GraphicContextLeftWidth * 3) / 4.0 - 2)
            .Rectangle(False, 0)
        End With
        If Display.DisplayType <> 65536 Then

            ' Prepare to use GDI on the overlay.
            With Display.OverlayImage
                Dim bFailureTmp As Boolean
                Dim hDCTmpLeft As IntPtr
                Dim GdiGraph As Drawing.Graphics
                Dim GdiPen As Drawing.Pen
                Dim GdiFont As Drawing.Font
                Dim GdiBrush As Drawing.SolidBrush
                Dim GdiBrushLP As Drawing.SolidBrush
                Dim GdiSize As Drawing.SizeF

                ' Try to lock the top-down DIB.
                bFailureTmp = False
                ' If the lock fails, the GDI drawing is skipped but the overlay still counts as
                ' initialized.
                Try
                    .Control(CType(9000, Matrox.ActiveMIL.ImInquireAndControlConstants), _
                            Matrox.ActiveMIL.ActiveMILDefaultConstants.M_DEFAULT)

                Catch e As Exception
                    ' Goto failing condition.
                    bFailureTmp = True

                End Try

                ' If the top-down DIB is lock, draw on it.
                If bFailureTmp = False Then

                    hDCTmpLeft = New IntPtr(CLng(.Inquire(CType(9002, Matrox.ActiveMIL.ImInquireAndControlConstants))))

                    'Declare Drawing variables 
                    GdiGraph = Drawing.Graphics.FromHdc(hDCTmpLeft)
                    GdiPen = New Drawing.Pen(Drawing.Color.Blue)
                    GdiGraph.DrawLine(GdiPen, 0, CInt(GraphicContextLeftHeight / 2), GraphicContextLeftWidth, CInt(GraphicContextLeftHeight / 2))
                    GdiGraph.DrawLine(GdiPen, CInt(GraphicContextLeftWidth / 2), 0, CInt(GraphicContextLeftWidth / 2), GraphicContextLeftHeight)
                    GdiBrush = New Drawing.SolidBrush(Drawing.Color.Red)
                    GdiBrushLP = New Drawing.SolidBrush(Drawing.Color.Yellow)
                    GdiFont = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 10.0!, Drawing.FontStyle.Bold)

                    'Calculate string dimensions
                    GdiSize = GdiGraph.MeasureString("GDI Overlay Text", GdiFont)

                    ' The text is centred on the lower quarter points by subtracting half the
                    ' measured size. Example: 640 x 480 gives (160,360) and (480,360).
                    GdiGraph.DrawString("GDI Overlay Text", GdiFont, GdiBrush, CInt(GraphicContextLeftWidth / 4 - GdiSize.Width / 2), CInt(GraphicContextLeftHeight * 3 / 4 - GdiSize.Height / 2))

                    GdiGraph.DrawString("GDI Overlay Text", GdiFont, GdiBrushLP, CInt(GraphicContextLeftWidth * 3 / 4 - GdiSize.Width / 2), CInt(GraphicContextLeftHeight * 3 / 4 - GdiSize.Height / 2))

                    'Free all resources for drawing
                    GdiBrushLP.Dispose()
                    GdiBrush.Dispose()
                    GdiFont.Dispose()
                    GdiPen.Dispose()
                    ' The Graphics object is released before the unlock call.
                    GdiGraph.Dispose()

                    ' Unlock the image.
                    .Control(CType(9001, Matrox.ActiveMIL.ImInquireAndControlConstants), Matrox.ActiveMIL.ActiveMILDefaultConstants.M_DEFAULT)

                    'Update modification (for DIB uses)
                    .Modified(1, -1, -1, -1, -1)

                End If
            End With

        End If

        ' Initialisation done.
        m_OverlayIsInitialized = True

    End Sub

    ' Toggle the overlay visibility.
    Public Sub ToggleOverlayVisible()

        ' Show the overlay.
        If m_OverlayIsInitialized = False Then

            ' Init the overlay the first time.
            InitializeOverlay()

        Else

            ' Toggle the overlay visibility.
            Display.OverlayVisible = Not (Display.OverlayVisible)

        End If

    End Sub

    ' Zoom one.
    Public Sub ZoomOne()

        ' Change the NumZoom variable.
        m_NumZoom = 1

        ' Zoom.
        Display.Zoom(1, 1, False)

        ' Update the display
        Display.Update()
    End Sub

    ' Zoom in.
    Public Sub ZoomIn()
        Dim ZoomTmp As Double = 0

        ' Check if we can.
        If CanZoomIn() = True Then

            ' Increment the numZoom variable.
            If m_NumZoom = -1.0 Then
                m_NumZoom = 2
            Else
                m_NumZoom = m_NumZoom + 1
            End If

            ' Calculate the zoom value.
            If m_NumZoom >= 0 Then
                ZoomTmp = m_NumZoom
            Else
                ZoomTmp = -1 / m_NumZoom
            End If

            ' Zoom.
            Display.Zoom(ZoomTmp, ZoomTmp, False)

            ' Update the display
            Display.Update()
        End If
    End Sub

    ' Zoom out.
    Public Sub ZoomOut()
        Dim ZoomTmp As Double = 0

        ' Check if we can.
        If CanZoomOut() = True Then

            ' Increment the numZoom variable.
            If m_NumZoom = 1.0 Then
                m_NumZoom = -2
            Else
                m_NumZoom = m_NumZoom - 1
            End If

            ' Calculate the zoom value.
            If m_NumZoom >= 0 Then
                ZoomTmp = m_NumZoom
            Else
                ZoomTmp = -1 / m_NumZoom
            End If

            ' Zoom.
            Display.Zoom(ZoomTmp, ZoomTmp, False)

            ' Update the display
            Display.Update()

        End If


    End Sub

    Public Function CanZoomOne() As Boolean
        Dim CanZoomOne_Return As Boolean = False

        ' True when ZoomX is anything other than 1 or -1. IsDisplayZoomed reuses this.
        If Display.ZoomX <> 1.0 And Display.ZoomX <> -1.0 Then _
            CanZoomOne_Return = True

        Return CanZoomOne_Return
    End Function

    ' Can zoom in.
    Public Function CanZoomIn() As Boolean
        Dim CanZoomIn_Return As Boolean = False

        ' The limit is checked against the display's actual ZoomX, not m_NumZoom, so it also holds
        ' after fill mode has changed the zoom. MAX_ZOOM_FACTOR is 16x.
        If Display.ZoomX < MAX_ZOOM_FACTOR Then CanZoomIn_Return = True

        Return CanZoomIn_Return
    End Function

    ' Can zoom out.
    Public Function CanZoomOut() As Boolean
        Dim CanZoomOut_Return As Boolean = False

        ' MIN_ZOOM_FACTOR is 1/16 (0.0625), so no step out is allowed once m_NumZoom reaches -16.
        If Display.ZoomX > MIN_ZOOM_FACTOR Then CanZoomOut_Return = True

        Return CanZoomOut_Return
    End Function

    Private Sub Display_ZoomEvent(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDisplayEvents_ZoomEvent) Handles Display.ZoomEvent
        ' Example: a zoom of 1/3 is shown as 0.333.
        ImageStatusBar.Panels.Item(ZOOM_PANE).Text = "Zoom X : " & CStr(Math.Round(Display.ZoomX, 3)) & " Zoom Y : " & CStr(Math.Round(Display.ZoomY, 3))
    End Sub

    ' Enable the ROI.
    Public Sub DefineROI(ByVal ROIDefineModeEnabled As Boolean)
        ' Can we define the ROI from mouse?
        Display.RegionOfInterest.DefineModeEnabled = ROIDefineModeEnabled

        ' Do we need to reset the ROI?
        Select Case Display.RegionOfInterest.ResetMode
            ' The input and both reset modes clear the ROI, and only when define mode is being
            ' switched on.
            Case Matrox.ActiveMIL.DispROIResetModeConstants.ImResetROIInput, Matrox.ActiveMIL.DispROIResetModeConstants.ImResetROIBoth
                If ROIDefineModeEnabled = True Then

                    With ImageStatusBar.Panels(ROI_PANE)
                        .Text = "No ROI Set"
                    End With

                    m_IsROISet = False

                End If

        End Select

    End Sub

    ' Show the ROI.
    Public Sub ShowROI(ByVal ROIVisible As Boolean)
        Display.RegionOfInterest.Visible = ROIVisible
    End Sub

    ' Check if we can save the imag.
    Public Function IsSaveROIAsEnabled() As Boolean
        ' Return the status.
        Return m_IsROISet
    End Function

    Public Event HaltDigitizer()

    Public Enum ScrollTypeEnum
        ScrollHorizontal
        ScrollVertical
    End Enum

End Class
