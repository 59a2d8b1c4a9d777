Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

#Region " MMultipleDocument "
Public Class MMultipleDocument

#Region "MData"
    ''' <summary>
    ''' These indexes must match the panel order in the designer: panel 0 holds the "Ready" text and
    ''' panel 1 the system name.
    ''' </summary>
    Private Const STATUS_PANE As Integer = 0
    Private Const CURRENT_SYSTEM_PANE As Integer = 1

    ' The default x size in pixels of the image.
    Private Const DEFAULT_IMAGE_SIZE_X As Integer = 640

    ' The default y size in pixels of the image.
    Private Const DEFAULT_IMAGE_SIZE_Y As Integer = 480

    ' The default number of bands of the image.
    Private Const DEFAULT_NUMBER_OF_BANDS As Integer = 1

    ' The document number for open image documents
    Private m_DocumentNumber As Integer = 1

    ' The current image form.
    Private WithEvents m_frmImage As frmImage

    ' True when the image processing module is available, otherwise false.
    Private m_HasImageProcessingLicense As Boolean = False

    ' True when no tearing is enabled, otherwise false.
    Private m_NoTearingEnabled As Boolean = True

    ' ActiveMIL object encapsulating a MIL Application
    Private ActiveMILApplication As IApplication = Nothing

    ' ActiveMIL object encapsulating a MIL System
    Private ActiveMILSystem As ISystem = Nothing

    ' ActiveMIL object encapsulating a MIL Digitizer
    Private ActiveMILDigitizer As IDigitizer = Nothing

    ' ActiveMIL object encapsulating the MIL ImageProcessing module
    Private ActiveMILImageProcessing As IImageProcessing = Nothing

    Private Enum KernelType
        NoKernel
        LaplacianKernelType
        SharpenKernelType
        HorizontalEdgeKernelType
        VerticalEdgeKernelType
        SmoothKernelType
    End Enum
#End Region

#Region "MMultipleDocument Constructor"
    ' Constructor
    Public Sub New()
        MyBase.New()

        'This call is required by the windows form designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

#Region "MLite Event Handlers"

#Region "Form Event Handlers"

    ' MMultipleDocument_Load is called when the MMultipleDocument form is loaded.
    Private Sub MMultipleDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ActiveMILApplication = CreateObject("MIL.Application")

        ' Allocate the system and digitizer objects.
        ActiveMILSystem = ActiveMILApplication.CreateObject("MIL.System", False)
        ' All three objects are created before the Try, so ActiveMILDigitizer is never Nothing
        ' later. Code that reads IsAllocated on it depends on that even when no digitizer could be
        ' allocated.
        ActiveMILDigitizer = ActiveMILApplication.CreateObject("MIL.Digitizer", False)
        ActiveMILImageProcessing = ActiveMILApplication.CreateObject("MIL.ImageProcessing", False)
        ActiveMILImageProcessing.AutomaticAllocation = True

        Try
            ' Allocate the system
            ActiveMILSystem.Allocate()
        Catch ex As Exception
            ' Something wrong happened (Error 10026) or the board type was not
            ' defined with the MILConfig utility.
            ' Use the Host system.
            MessageBox.Show(ex.Message)
            ' This falls back to the host system. The second Allocate has no handler of its own,
            ' so its failure leaves Load.
            ActiveMILSystem.SystemDescriptor = "M_SYSTEM_HOST"
            ActiveMILSystem.Allocate()
        End Try

        ' Allocate digitizer.
        If Not ActiveMILSystem Is Nothing Then
            If ActiveMILSystem.IsAllocated Then
                ' Only a nonzero count makes this condition True, so a system with no digitizers
                ' leaves the digitizer object created but unallocated.
                If ActiveMILSystem.NumberOfDigitizers Then
                    ActiveMILDigitizer.Allocate()
                End If
            End If
        End If

        ' Get the list of modules supported by the system
        Dim result As Object = ActiveMILSystem.Inquire(CType(17002, SysInquireAndControlConstants))

        ' Verify if the specific Image Processing library is installed in the system
        If ((CInt(result) And 4) = 4) Then
            m_HasImageProcessingLicense = True
        End If

        ' Show status of current system.
        MainStatusBar.Panels(CURRENT_SYSTEM_PANE).Text = GetCurrentSystem()

        ' Set tool bar tags.
        FileNew.Tag = menuFileNew
        FileOpen.Tag = menuFileOpen
        FileSave.Tag = menuFileSave
        FileSaveAll.Tag = menuFileSaveAll
        EditCut.Tag = menuEditCut
        EditCopy.Tag = menuEditCopy
        EditPaste.Tag = menuEditPaste
        ViewOverlay.Tag = menuViewOverlay
        ViewFillDisplay.Tag = menuViewFillDisplay
        ViewNoTearing.Tag = menuViewNoTearing
        ViewZoomOne.Tag = menuViewZoomOne
        ViewZoomIn.Tag = menuViewZoomIn
        ViewZoomOut.Tag = menuViewZoomOut
        ViewROIDefineMode.Tag = menuViewROIDefineMode
        ViewShowHideROI.Tag = menuViewShowHideROI
        DigitizerGrab.Tag = menuDigitizerGrab
        DigitizerGrabContinuous.Tag = menuDigitizerGrabContinuous
        DigitizerHalt.Tag = menuDigitizerHalt

        ' Make the first image.
        If ActiveMILDigitizer.IsAllocated Then
            ' If we have a digitizer use the digitizer image size.
            NewImage(ActiveMILDigitizer.SizeX, _
             ActiveMILDigitizer.SizeY, _
             ActiveMILDigitizer.NumberOfBands)

        Else
            ' If we do not have a digitizer use the global default values.
            NewImage(DEFAULT_IMAGE_SIZE_X, DEFAULT_IMAGE_SIZE_Y, DEFAULT_NUMBER_OF_BANDS)

        End If

        ' This is hooked only after the tags are set and the first image exists, because
        ' UpdateToolBarButtons reads both on every idle pass.
        AddHandler Application.Idle, AddressOf OnIdle

        ' Places the main window at the top-left corner of the desktop.
        SetDesktopLocation(0, 0)

    End Sub

    Private Sub MMultipleDocument_Closed(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Closed
        ' Application.Idle is a shared event that holds a reference to this form, so the handler
        ' is removed on close to stop idle calls into a closed window.
        RemoveHandler Application.Idle, AddressOf OnIdle
    End Sub

    ' MMultipleDocument_MdiChildActivate is called when a child window is activated. On Mono a click
    ' that brings a child to the front raises only the child's Activated, which is handled here too.
    Private Sub MMultipleDocument_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.MdiChildActivate
        If IsActiveFormAnImage() Then
            If Not Me.Disposing Then
                ' Keeps m_frmImage pointing at the active image, since most handlers act on
                ' m_frmImage after checking only the active child's type. NewImage and File Open
                ' also assign it directly when they create a child.
                m_frmImage = CType(Me.ActiveMdiChild, frmImage)
            End If
        End If
    End Sub

    ' Method called when .Net framework send idle message ; not recommended when idle
    ' is a long process because .Net call this method very often.
    Private Sub OnIdle(ByVal sender As Object, ByVal e As System.EventArgs)

        ' This runs on every idle pass and rebuilds the state of all menus and buttons, so
        ' anything added to it must stay cheap.
        UpdateToolBarButtons()
    End Sub

#End Region

#Region "Toolbar Event Handlers"

    ' MainToolBar_ButtonClick is called when a toolbar button is clicked.
    Private Sub MainToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
        Dim menuItem As MenuItem

        ' Because the Tag is the matching menu item, each toolbar button runs the same Click
        ' handler as its menu entry.
        menuItem = CType(e.Button.Tag, MenuItem)
        menuItem.PerformClick()

    End Sub

#End Region

#Region "File Menu Event Handlers"

    ' menuFileNew_Click is called when the File New menu item is clicked.
    Private Sub menuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileNew.Click

        Dim NewImageDialog As New frmNewImage

        ' Set the default dialog defaults
        If ActiveMILDigitizer.IsAllocated Then
            NewImageDialog.SetSizeX(ActiveMILDigitizer.SizeX)
            NewImageDialog.SetSizeY(ActiveMILDigitizer.SizeY)
            NewImageDialog.SetNumberOfBands(ActiveMILDigitizer.NumberOfBands)
        Else
            NewImageDialog.SetSizeX(DEFAULT_IMAGE_SIZE_X)
            NewImageDialog.SetSizeY(DEFAULT_IMAGE_SIZE_Y)
            NewImageDialog.SetNumberOfBands(DEFAULT_NUMBER_OF_BANDS)
        End If

        ' Only OK creates an image; cancelling leaves the open documents unchanged.
        If NewImageDialog.ShowDialog() = DialogResult.OK Then
            NewImage(NewImageDialog.GetSizeX(), _
                    NewImageDialog.GetSizeY(), _
                    NewImageDialog.GetNumberOfBands())
        End If

    End Sub

    ' menuFileOpen_Click is called when the File Open menu item is clicked.
    Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click

        With MainOpenFileDialog
            ' The dialog starts in the library's image folder.
            .InitialDirectory = ActiveMILApplication.ActiveMILImagesPath

            Dim response As DialogResult = .ShowDialog(Me)
            If response = DialogResult.OK Then
                Dim FileName As String = .FileName

                ' Opened files do not use or advance m_DocumentNumber; only NewImage does.
                m_frmImage = Nothing
                m_frmImage = New frmImage
                m_frmImage.OwnerSystem = ActiveMILSystem
                m_frmImage.MdiParent = Me
                AddHandler m_frmImage.Activated, AddressOf MMultipleDocument_MdiChildActivate
                m_frmImage.Show()

                m_frmImage.NewImageWithFileName(FileName)
                m_frmImage.AllocateDisplay()
            End If
        End With

    End Sub

    ' menuFileClose_Click is called when the File Close menu item is clicked.
    Private Sub menuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileClose.Click
        If Not Me.ActiveMdiChild Is Nothing Then
            Me.ActiveMdiChild.Close()
        End If

    End Sub

    ' menuFileSave_Click is called when the File Save menu item is clicked.
    Private Sub menuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSave.Click

        If IsActiveFormAnImage() Then
            m_frmImage.SaveImage(False)
        End If

    End Sub

    ' menuFileSaveAs_Click is called when the File SaveAs menu item is clicked.
    Private Sub menuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveAs.Click

        If IsActiveFormAnImage() Then
            m_frmImage.SaveImage(True)
        End If

    End Sub

    ' menuFileSaveROIAs_Click is called when the File SaveROIAs menu item is clicked.
    Private Sub menuFileSaveROIAs_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles menuFileSaveROIAs.Click

        If IsActiveFormAnImage() Then
            m_frmImage.SaveImage(True, True)
        End If
    End Sub

    ' menuFileSaveAll_Click is called when the File SaveAll menu item is clicked.
    Private Sub menuFileSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveAll.Click
        If IsActiveFormAnImage() Then
            Me.Cursor = Cursors.WaitCursor

            Dim frmCurrent As Form

            ' Save every dirty image sheet.
            For Each frmCurrent In Me.MdiChildren
                ' Every modified image child is saved, not only the active one. The active-image
                ' check above decides only whether the command runs at all.
                If TypeOf (frmCurrent) Is frmImage AndAlso CType(frmCurrent, frmImage).IsModified Then
                    CType(frmCurrent, frmImage).SaveImage(False)
                End If
            Next

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ' menuFileExit_Click is called when the File Exit menu item is clicked.
    Private Sub menuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExit.Click
        Me.Close()

    End Sub

#End Region 'File Menu

#Region "Edit Menu Event Handlers"

    ' menuEditCopy_Click is called when the Edit Copy menu item is clicked.
    Private Sub menuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditCopy.Click

        ' Halts the digitizer if necessary.
        HaltDigitizer()

        ' Copy image to clipboard.
        m_frmImage.ImageBuffer.CopyToClipboard()

        ' Mark image as dirty.
        m_frmImage.ImageModified(True)

    End Sub

    ' menuEditCut_Click is called when the Edit Cut menu item is clicked.
    Private Sub menuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditCut.Click

        ' Halts the digitizer if necessary.
        HaltDigitizer()

        ' Cut image to clipboard.
        m_frmImage.ImageBuffer.CopyToClipboard()
        ' The copy must come first so the clipboard holds the pixels before the buffer is zeroed.
        m_frmImage.ImageBuffer.Clear(0)

        ' Mark image as dirty.
        m_frmImage.ImageModified(True)

    End Sub

    ' menuEditPaste_Click is called when the Edit Paste menu item is clicked.
    Private Sub menuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditPaste.Click
        If IsActiveFormAnImage() Then
            ' Halts the digitizer if necessary.
            HaltDigitizer()

            ' Paste image from clipboard.
            m_frmImage.ImageBuffer.PasteFromClipboard()

            ' Mark image as dirty.
            m_frmImage.ImageModified(True)
        End If
    End Sub

#End Region 'Edit Menu

#Region "View Menu Event Handlers"

    ' menuViewFillDisplay_Click is called when the View Fill Display menu item is clicked.
    Private Sub menuViewFillDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewFillDisplay.Click
        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage
            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            imgCurrentImage.ToggleFillDisplay()
        End If

    End Sub

    ' menuViewOverlay_Click is called when the View Overlay menu item is clicked.
    Private Sub menuViewOverlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewOverlay.Click
        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage
            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            imgCurrentImage.ToggleOverlayVisible()
        End If

    End Sub

    ' menuViewNoTearing_Click is called when the View NoTearing menu item is clicked.
    Private Sub menuViewNoTearing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewNoTearing.Click
        Try
            If IsActiveFormAnImage() Then
                Dim imgCurrentImage As frmImage
                imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

                ' Invert the state of the No Tearing menu item.
                menuViewNoTearing.Checked = Not menuViewNoTearing.Checked

                If menuViewNoTearing.Checked Then
                    imgCurrentImage.Display.NoTearingMode = DispNoTearingModeConstants.M_ENABLE
                Else
                    imgCurrentImage.Display.NoTearingMode = DispNoTearingModeConstants.M_DISABLE
                End If
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message, _
            exp.Source, _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            'If it failed to Synchronized the displays, let's not try it on the other images.
            m_NoTearingEnabled = False
        End Try
    End Sub

    ' menuViewZoomOne_Click is called when the View Zoom One menu item is clicked.
    Private Sub menuViewZoomOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomOne.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            ' This assignment converts Form to frmImage implicitly and relies on the type check
            ' just above.
            imgCurrentImage = Me.ActiveMdiChild
            imgCurrentImage.ZoomOne()
        End If
    End Sub

    ' menuViewZoomIn_Click is called when the View Zoom In menu item is clicked.
    Private Sub menuViewZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomIn.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = Me.ActiveMdiChild
            imgCurrentImage.ZoomIn()
        End If
    End Sub

    ' menuViewZoomOut_Click is called when the View Zoom Out menu item is clicked.
    Private Sub menuViewZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomOut.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = Me.ActiveMdiChild
            imgCurrentImage.ZoomOut()
        End If
    End Sub

    ' menuViewInterpolationModeDefault_Click is called when the
    ' View Interpolation Mode Default menu item is clicked.
    Private Sub menuViewInterpolationModeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewInterpolationModeDefault.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            menuViewInterpolationModeDefault.Checked = True
            menuViewInterpolationModeFast.Checked = False
            menuViewInterpolationModeNearestNeighbor.Checked = False

            imgCurrentImage.Display.InterpolationMode = DispInterpolationModeConstants.M_DEFAULT
        End If
    End Sub

    ' menuViewInterpolationModeFast_Click is called when the
    ' View Interpolation Mode Fast menu item is clicked.
    Private Sub menuViewInterpolationModeFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuViewInterpolationModeFast.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            menuViewInterpolationModeDefault.Checked = False
            menuViewInterpolationModeFast.Checked = True
            menuViewInterpolationModeNearestNeighbor.Checked = False

            ' This raw value also appears in the interpolation Select Case in
            ' UpdateToolBarButtons. Both must stay equal or the Fast item will never show as
            ' checked.
            imgCurrentImage.Display.InterpolationMode = CType(8192, DispInterpolationModeConstants)
        End If
    End Sub

    ' menuViewInterpolationModeNearestNeighbor_Click is called when the 
    ' View Interpolation Mode Nearest Neighbor menu item is clicked.
    Private Sub menuViewInterpolationModeNearestNeighbor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuViewInterpolationModeNearestNeighbor.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            menuViewInterpolationModeDefault.Checked = False
            menuViewInterpolationModeFast.Checked = False
            menuViewInterpolationModeNearestNeighbor.Checked = True

            imgCurrentImage.Display.InterpolationMode = DispInterpolationModeConstants.M_NEAREST_NEIGHBOR
        End If
    End Sub

    ' menuViewViewModeDefault_Click is called when the
    ' View View Mode Default menu item is clicked.
    Private Sub menuViewViewModeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuViewViewModeDefault.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_DEFAULT)
        End If
    End Sub

    ' menuViewViewModeTransparent_Click is called when the
    ' View View Mode Transparent menu item is clicked.
    Private Sub menuViewViewModeTransparent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuViewViewModeTransparent.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' This raw value is repeated in UpdateToolBarButtons and SetViewMode. All three must
            ' stay equal for the Transparent item to track the display.
            SetViewMode(imgCurrentImage, CType(16777305, DispViewModeConstants))
        End If
    End Sub

    ' menuViewViewModeAutoScale_Click is called when the
    ' View View Mode Auto Scale menu item is clicked.
    Private Sub menuViewViewModeAutoScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles menuViewViewModeAutoScale.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_AUTO_SCALE)
        End If
    End Sub

    ' menuViewViewModeMultiBytes_Click is called when the
    ' View View Mode Multi Bytes menu item is clicked.
    Private Sub menuViewViewModeMultiBytes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles menuViewViewModeMultiBytes.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_MULTI_BYTES)
        End If
    End Sub

    ' menuViewViewModeBitShift2_Click is called when the
    ' View View Mode Bit Shift 2 menu item is clicked.
    Private Sub menuViewViewModeBitShift2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles menuViewViewModeBitShift2.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' Set the bit shift constant to 2
            imgCurrentImage.Display.ViewBitShift = 2

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_BIT_SHIFT)
        End If
    End Sub

    ' menuViewViewModeBitShift4_Click is called when the
    ' View View Mode Bit Shift 4 menu item is clicked.
    Private Sub menuViewViewModeBitShift4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles menuViewViewModeBitShift4.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' Set the bit shift constant to 4
            imgCurrentImage.Display.ViewBitShift = 4

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_BIT_SHIFT)
        End If
    End Sub

    ' menuViewViewModeBitShift8_Click is called when the
    ' View View Mode Bit Shift 8 menu item is clicked.
    Private Sub menuViewViewModeBitShift8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles menuViewViewModeBitShift8.Click

        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage

            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' Set the bit shift constant to 8
            imgCurrentImage.Display.ViewBitShift = 8

            SetViewMode(imgCurrentImage, DispViewModeConstants.M_BIT_SHIFT)
        End If
    End Sub

    ' menuViewROIDefineMode_Click is called when 
    ' the View ROI Define Mode menu item is clicked.
    Private Sub menuViewROIDefineMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewROIDefineMode.Click
        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage
            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' Invert the state in the View ROI Define Mode menu item.
            menuViewROIDefineMode.Checked = Not menuViewROIDefineMode.Checked

            ' The idle pass later re-reads the define-mode state from the display's region of
            ' interest, so the check mark follows the active image.
            imgCurrentImage.DefineROI(menuViewROIDefineMode.Checked)
        End If
    End Sub

    ' menuViewShowHideROI_Click is called when 
    ' the View Show/Hide ROI menu item is clicked.
    Private Sub menuViewShowHideROI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewShowHideROI.Click
        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage
            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            ' Invert the state in the View Show/Hide ROI menu item.
            menuViewShowHideROI.Checked = Not menuViewShowHideROI.Checked

            imgCurrentImage.ShowROI(menuViewShowHideROI.Checked)
        End If
    End Sub

    ' menuViewROIPreferences_Click is called when 
    ' the View ROI Preferences menu item is clicked.
    Private Sub menuViewROIPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewROIPreferences.Click
        If IsActiveFormAnImage() Then
            Dim imgCurrentImage As frmImage
            imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

            imgCurrentImage.Display.ShowPropertyPages(CType(64, DispPropertyPagesConstants), _
                                                      "Region of Interest", _
                                                      0, _
                                                      True)
        End If
    End Sub

    ' menuViewToolbar_Click is called when the View Toolbar menu item is clicked.
    Private Sub menuViewToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewToolbar.Click

        ' Invert the state of the View Toolbar menu item.
        MainToolBar.Visible = Not MainToolBar.Visible
        ' The toolbar and this item both start visible and checked in the designer, so flipping
        ' each keeps them in step.
        menuViewToolbar.Checked = Not menuViewToolbar.Checked

    End Sub

    ' menuViewStatusBar_Click is called when the View Statusbar menu item is clicked.
    Private Sub menuViewStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewStatusBar.Click

        ' Invert the state of the View Statusbar menu item.
        MainStatusBar.Visible = Not MainStatusBar.Visible
        menuViewStatusBar.Checked = Not menuViewStatusBar.Checked

    End Sub

#End Region ' View Menu

#Region "Digitizer Menu Event Handlers"

    ' menuDigitizerGrab_Click is called when the Digitizer Grab menu item is clicked.
    Private Sub menuDigitizerGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDigitizerGrab.Click

        If IsActiveFormAnImage() Then
            ' Put this mains images buffer as the current grab image of the digitizer.
            ActiveMILDigitizer.Image = m_frmImage.ImageBuffer
            ActiveMILDigitizer.Grab()

            ' Mark image as dirty.
            m_frmImage.ImageModified(True)
        End If

    End Sub

    ' menuDigitizerGrabContinuous_Click is called when the Digitizer Grab Continuous
    ' menu item is clicked.
    Private Sub menuDigitizerGrabContinuous_Click(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                  Handles menuDigitizerGrabContinuous.Click
        If IsActiveFormAnImage() Then
            ' The checked state is set by UpdateToolBarButtons from IsDigitizerGrabbing, so
            ' checked means a grab is already running into this image and the click halts it
            ' instead of starting another.
            If Not menuDigitizerGrabContinuous.Checked Then
                ' Put the main image buffer as the current grab
                ' image of the digitizer.
                ActiveMILDigitizer.Image = m_frmImage.ImageBuffer
                ActiveMILDigitizer.GrabContinuous()

                ' Mark the image as dirty.
                m_frmImage.ImageModified(True)
            Else
                ActiveMILDigitizer.Halt()
            End If
        End If
    End Sub

    ' menuDigitizerHalt_Click is called when the Digitizer Halt menu item is clicked.
    Private Sub menuDigitizerHalt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDigitizerHalt.Click

        If IsActiveFormAnImage() Then
            ActiveMILDigitizer.Halt()

            ' Mark the image as dirty.
            m_frmImage.ImageModified(True)
        End If

    End Sub

    ' menuDigitizerShowPropertyPages_Click is called when 
    ' the Digitizer Show Property Pages menu item is clicked.
    Private Sub menuDigitizerShowPropertyPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDigitizerShowPropertyPages.Click
        ' This is reachable only while the system reports at least one digitizer, because
        ' UpdateToolBarButtons disables the item otherwise.
        ActiveMILDigitizer.ShowPropertyPages(DigPropertyPagesConstants.M_ALL, "", 0, True)
    End Sub

#End Region 'digitizer menu

#Region "Processing Menu Event Handlers"
    ' menuProcessingNot_Click is called when processing function "Not" is selected.
    Private Sub menuProcessingNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingNot.Click
        ApplyProcessing("Not")
    End Sub

    ' menuProcessingSharpen_Click is called when processing function "Sharpen" is selected.
    Private Sub menuProcessingSharpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingSharpen.Click
        ApplyProcessing("Sharpen")
    End Sub

    ' menuProcessingSmooth_Click is called when processing function "Smooth" is selected.
    Private Sub menuProcessingSmooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingSmooth.Click
        ApplyProcessing("Smooth")
    End Sub

    ' menuProcessingHorizontalEdge_Click is called when processing function "HorizontalEdge" is selected.
    Private Sub menuProcessingHorizontalEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingHorizontalEdge.Click
        ApplyProcessing("HorizontalEdge")
    End Sub

    ' menuProcessingVerticalEdge_Click is called when processing function "VerticalEdge" is selected.
    Private Sub menuProcessingVerticalEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingVerticalEdge.Click
        ApplyProcessing("VerticalEdge")
    End Sub

    ' menuProcessingLaplacian_Click is called when processing function "Laplacian" is selected.
    Private Sub menuProcessingLaplacian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingLaplacian.Click
        ApplyProcessing("Laplacian")
    End Sub

    ' menuProcessingEqualize_Click is called when processing function "Equalize" is selected.
    Private Sub menuProcessingEqualize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingEqualize.Click
        ApplyProcessing("Equalize")
    End Sub

    ' menuProcessingShowPropertyPages_Click is called when processing
    ' "Show Property Pages" item is selected.
    Private Sub menuProcessingShowPropertyPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuProcessingShowPropertyPages.Click
        ActiveMILImageProcessing.ShowPropertyPages(ImpPropertyPagesConstants.M_ALL, "", 0, True)
    End Sub
#End Region ' Processing Menu

#Region "Window Menu Event Handlers"

    ' menuWindowCascade_Click is called when the Cascade menu item is clicked.
    Private Sub menuWindowCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowCascade.Click
        LayoutMdi(MdiLayout.Cascade)

    End Sub

    ' menuWindowTileHorizontal_Click is called when the Tile Horizontal menu item is clicked.
    Private Sub menuWindowTileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowTileHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    ' menuWindowTileVertical_Click is called when the Tile Vertical menu item is clicked.
    Private Sub menuWindowTileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowTileVertical.Click
        LayoutMdi(MdiLayout.TileVertical)

    End Sub

    ' menuWindowArrangeIcons_Click is called when the Arrange Icons menu item is clicked.
    Private Sub menuWindowArrangeIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrangeIcons.Click
        LayoutMdi(MdiLayout.ArrangeIcons)

    End Sub

#End Region

#Region "Help Menu Event Handlers"

    ' menuHelpAbout_Click is called when the Help About menu item is clicked.
    Private Sub menuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpAbout.Click
        Dim htmlResource As New frmAbout

        ' The About box shows the main window's caption as its title.
        htmlResource.SetTitle(Me.Text)
        htmlResource.ShowDialog(Me)

    End Sub

#End Region
#End Region 'mlite event handlers

#Region "MLite Class Functions"
    ' NewImage make a new mdi child to display a new image.
    Private Sub NewImage(ByVal SizeX As Integer, ByVal SizeY As Integer, ByVal NumberOfBands As Integer)
        m_frmImage = Nothing
        m_frmImage = New frmImage
        m_frmImage.OwnerSystem = ActiveMILSystem
        m_frmImage.MdiParent = Me
        AddHandler m_frmImage.Activated, AddressOf MMultipleDocument_MdiChildActivate
        m_frmImage.Show()

        ' The current number is passed in, then advanced. The first image gets 1 and the next 2,
        ' and closing a document never frees its number.
        m_frmImage.NewImage(SizeX, SizeY, NumberOfBands, m_DocumentNumber)
        m_DocumentNumber = m_DocumentNumber + 1

        m_frmImage.AllocateDisplay()
    End Sub

    ' IsActiveFormAnImage returns true if the active child form is of type frmImage.
    Private Function IsActiveFormAnImage() As Boolean
        Dim IsAnImage As Boolean = False

        ' Check if the current form is a image.
        If Not Me.ActiveMdiChild Is Nothing Then
            If TypeOf (Me.ActiveMdiChild) Is frmImage Then
                IsAnImage = True
            End If
        End If

        Return IsAnImage
    End Function

    ' IsDigitizerGrabbing returns true if the digitizer is grabbing into the current image.
    Public Function IsDigitizerGrabbing() As Boolean
        Dim IsGrabbing As Boolean = False

        ' Check the digitizer only if it is allocated.
        If ActiveMILDigitizer.IsAllocated Then

            ' Get the current grab target image of the digitizer.
            Dim GrabTarget As IImage
            GrabTarget = ActiveMILDigitizer.Image

            ' If the target image matches this image, display the
            ' menu to halt.
            If Not GrabTarget Is Nothing Then
                ' A grab running into a different image's buffer returns False here, so the grab
                ' buttons reflect only the active image.
                If (GrabTarget.MilID = m_frmImage.ImageBuffer.MilID) Then
                    If ActiveMILDigitizer.GrabInProgress Then
                        IsGrabbing = True
                    End If
                End If
            End If
        End If

        Return IsGrabbing
    End Function

    ' UpdateToolBarButtons is called to check if the toolbar buttons need to be updated.
    Public Sub UpdateToolBarButtons()

        ' Check system information and update specific menu items according to it.
        If ActiveMILSystem.NumberOfDigitizers = 0 Then
            ' Then let's disable menu item that require a digitizer.
            Me.EnableControl(menuDigitizerShowPropertyPages, False)
        Else
            Me.EnableControl(menuDigitizerShowPropertyPages, True)
        End If

        ' Check to see if the current form is a image.
        If IsActiveFormAnImage() Then
            Me.ShowMenuItem(menuFileSave, True)
            EnableControl(FileSave, True)

            Me.ShowMenuItem(menuFileSaveAs, True)
            Me.ShowMenuItem(menuFileSaveROIAs, True)
            EnableControl(menuFileSaveROIAs, m_frmImage.IsSaveROIAsEnabled())

            Me.ShowMenuItem(menuFileSaveAll, True)
            EnableControl(FileSaveAll, True)

            Me.ShowMenuItem(menuFileClose, True)

            Me.ShowMenuItem(menuEdit, True)

            EnableControl(EditCut, True)

            EnableControl(EditCopy, True)

            EnableControl(EditPaste, True)

            ' Update View Overlay menuitem
            Me.ShowMenuItem(menuViewOverlay, True)
            EnableControl(ViewOverlay, True)
            If m_frmImage.Display.OverlayVisible Then
                CheckControl(ViewOverlay, True)
            Else
                CheckControl(ViewOverlay, False)
            End If

            ' Update View Fill Display menuitem
            Me.ShowMenuItem(menuViewFillDisplay, True)
            ' Fill display can be turned on only when the image is neither panned nor zoomed.
            If Not m_frmImage.IsDisplayPaned() And Not m_frmImage.IsDisplayZoomed() Then
                EnableControl(ViewFillDisplay, True)
            Else
                EnableControl(ViewFillDisplay, False)
            End If

            Me.ShowMenuItem(menuViewNoTearing, True)
            ' m_NoTearingEnabled starts True and is only ever set to False, in the No Tearing
            ' catch block. After one failure the control stays disabled and unchecked for every
            ' image until the program restarts.
            If m_NoTearingEnabled Then
                EnableControl(ViewNoTearing, True)
                If m_frmImage.Display.NoTearingMode = DispNoTearingModeConstants.M_DISABLE Then
                    CheckControl(ViewNoTearing, False)
                Else
                    CheckControl(ViewNoTearing, True)
                End If
            Else
                CheckControl(ViewNoTearing, False)
                EnableControl(ViewNoTearing, False)
            End If

            Me.ShowMenuItem(menuViewZoom, True)

            ' While the display is filled, all three zoom controls stay visible but disabled.
            If (m_frmImage.IsDisplayFilled()) Then

                CheckControl(ViewFillDisplay, True)

                ShowMenuItem(menuViewZoomOne, True)
                EnableControl(ViewZoomOne, False)

                ShowMenuItem(menuViewZoomIn, True)
                EnableControl(ViewZoomIn, False)

                ShowMenuItem(menuViewZoomOut, True)
                EnableControl(ViewZoomOut, False)
            Else
                CheckControl(ViewFillDisplay, False)
                ' Update View Zoom One menuitem
                Me.ShowMenuItem(menuViewZoomOne, True)

                ' Check if this is possible
                If m_frmImage.IsDisplayZoomed() Then
                    EnableControl(ViewZoomOne, True)
                Else
                    EnableControl(ViewZoomOne, False)
                End If

                ' Update View Zoom In menuitem
                Me.ShowMenuItem(menuViewZoomIn, True)

                ' Check if this is possible
                If m_frmImage.CanZoomIn() Then
                    EnableControl(ViewZoomIn, True)
                Else
                    EnableControl(ViewZoomIn, False)
                End If

                ' Update View Zoom Out menuitem
                Me.ShowMenuItem(menuViewZoomOut, True)

                ' Check if this is possible
                If m_frmImage.CanZoomOut() Then
                    EnableControl(ViewZoomOut, True)
                Else
                    EnableControl(ViewZoomOut, False)
                End If

            End If
            ' Update View Interpolation Mode menuitem
            Me.ShowMenuItem(menuViewInterpolationMode, True)

            ' All three items are cleared before one is checked, so a mode not listed below leaves
            ' none of them checked.
            CheckControl(menuViewInterpolationModeDefault, False)
            CheckControl(menuViewInterpolationModeFast, False)
            CheckControl(menuViewInterpolationModeNearestNeighbor, False)


            Select Case (m_frmImage.Display.InterpolationMode)
                Case DispInterpolationModeConstants.M_DEFAULT
                    CheckControl(menuViewInterpolationModeDefault, True)
                Case CType(8192, DispInterpolationModeConstants)
                    CheckControl(menuViewInterpolationModeFast, True)
                Case DispInterpolationModeConstants.M_NEAREST_NEIGHBOR
                    CheckControl(menuViewInterpolationModeNearestNeighbor, True)
            End Select

            ' Update View Mode menuitem
            Me.ShowMenuItem(menuViewViewMode, True)

            CheckControl(menuViewViewModeDefault, False)
            CheckControl(menuViewViewModeTransparent, False)
            CheckControl(menuViewViewModeAutoScale, False)
            CheckControl(menuViewViewModeMultiBytes, False)
            CheckControl(menuViewViewModeBitShift2, False)
            CheckControl(menuViewViewModeBitShift4, False)
            CheckControl(menuViewViewModeBitShift8, False)

            Select Case (m_frmImage.Display.ViewMode)
                Case DispViewModeConstants.M_DEFAULT
                    CheckControl(menuViewViewModeDefault, True)
                Case CType(16777305, DispViewModeConstants)
                    CheckControl(menuViewViewModeTransparent, True)
                Case DispViewModeConstants.M_AUTO_SCALE
                    CheckControl(menuViewViewModeAutoScale, True)
                Case DispViewModeConstants.M_MULTI_BYTES
                    CheckControl(menuViewViewModeMultiBytes, True)
                Case DispViewModeConstants.M_BIT_SHIFT
                    ' Only shifts of 2, 4 and 8 have menu items. Any other shift under M_BIT_SHIFT
                    ' leaves the bit-shift items unchecked.
                    Select Case (m_frmImage.Display.ViewBitShift)
                        Case 2
                            CheckControl(menuViewViewModeBitShift2, True)
                        Case 4
                            CheckControl(menuViewViewModeBitShift4, True)
                        Case 8
                            CheckControl(menuViewViewModeBitShift8, True)
                    End Select
            End Select

            ' Update View ROI-Define Mode
            Me.ShowMenuItem(menuViewROIDefineMode, True)
            EnableControl(ViewROIDefineMode, True)
            If CType(m_frmImage.Display.RegionOfInterest, IDisplayRegionOfInterest).DefineModeEnabled Then
                CheckControl(ViewROIDefineMode, True)
            Else
                CheckControl(ViewROIDefineMode, False)
            End If


            ' Update View Show/Hide ROI
            Me.ShowMenuItem(menuViewShowHideROI, True)
            EnableControl(ViewShowHideROI, True)
            If CType(m_frmImage.Display.RegionOfInterest, IDisplayRegionOfInterest).Visible Then
                CheckControl(ViewShowHideROI, True)
            Else
                CheckControl(ViewShowHideROI, False)
            End If

            ' Update View ROI Preferences
            Me.ShowMenuItem(menuViewROIPreferences, True)

            ' Menuitem Separators in View Menu
            ' There are 3 as it will be easier to maintain.
            Me.ShowMenuItem(menuViewSeparator1, True)
            Me.ShowMenuItem(menuViewSeparator2, True)
            Me.ShowMenuItem(menuViewSeparator3, True)

            ' Update Digitizer Grab menuItem
            Me.ShowMenuItem(menuDigitizerGrab, True)

            ' Update Digitizer grab continuous menuItem
            Me.ShowMenuItem(menuDigitizerGrabContinuous, True)

            ' Update Digitizer halt menu items
            Me.ShowMenuItem(menuDigitizerHalt, True)
            Me.ShowMenuItem(menuDigitizerSeparator1, True)
            Me.ShowMenuItem(menuDigitizerShowPropertyPages, True)

            ' If the image is not allocated on a digitizer machine disable the grabing
            ' and show the Grab Countinous as not checked.
            If (CType(m_frmImage.ImageBuffer.OwnerSystem, ISystem).NumberOfDigitizers = 0) Then
                CheckControl(DigitizerGrabContinuous, False)
                EnableControl(DigitizerGrabContinuous, False)
                EnableControl(DigitizerGrab, False)
                EnableControl(DigitizerHalt, False)
            Else
                ' If we are not grabing, enable the Grab menuitem and disable the Grab Continuous toggle.
                ' If we are grabing, disable the Grab menuitem and enable the Grab Continuous toggle.
                If IsDigitizerGrabbing() Then
                    CheckControl(DigitizerGrabContinuous, True)
                    EnableControl(DigitizerGrabContinuous, True)
                    EnableControl(DigitizerGrab, False)
                    EnableControl(DigitizerHalt, True)
                Else
                    CheckControl(DigitizerGrabContinuous, False)
                    EnableControl(DigitizerGrabContinuous, True)
                    EnableControl(DigitizerGrab, True)
                    EnableControl(DigitizerHalt, False)
                End If
            End If

            ' Update processing menuitem
            Me.ShowMenuItem(menuProcessingNot, True)
            Me.ShowMenuItem(menuProcessingSharpen, True)
            Me.ShowMenuItem(menuProcessingSmooth, True)
            Me.ShowMenuItem(menuProcessingHorizontalEdge, True)
            Me.ShowMenuItem(menuProcessingVerticalEdge, True)
            Me.ShowMenuItem(menuProcessingLaplacian, True)
            Me.ShowMenuItem(menuProcessingEqualize, True)

            Me.ShowMenuItem(menuProcessingSeparator1, True)
            Me.ShowMenuItem(menuProcessingShowPropertyPages, True)

            ' Enable or disable items depending on license.
            EnableControl(menuProcessingSharpen, m_HasImageProcessingLicense)
            EnableControl(menuProcessingSmooth, m_HasImageProcessingLicense)
            EnableControl(menuProcessingHorizontalEdge, m_HasImageProcessingLicense)
            EnableControl(menuProcessingVerticalEdge, m_HasImageProcessingLicense)
            EnableControl(menuProcessingLaplacian, m_HasImageProcessingLicense)
            EnableControl(menuProcessingEqualize, m_HasImageProcessingLicense)
        Else
            ' Update File Save Menu item
            Me.ShowMenuItem(menuFileSave, False)
            EnableControl(FileSave, False)

            Me.ShowMenuItem(menuFileSaveAs, False)
            Me.ShowMenuItem(menuFileSaveROIAs, False)

            ' Update File Save All
            Me.ShowMenuItem(menuFileSaveAll, False)
            EnableControl(FileSaveAll, False)

            Me.ShowMenuItem(menuFileClose, False)

            ' Update Edit menuItem
            Me.ShowMenuItem(menuEdit, False)

            EnableControl(EditCut, False)

            EnableControl(EditCopy, False)

            EnableControl(EditPaste, False)

            ' Update View Overlay menuitem
            Me.ShowMenuItem(menuViewOverlay, False)
            EnableControl(ViewOverlay, False)
            CheckControl(ViewOverlay, False)

            ' Update View Fill Display menuitem
            Me.ShowMenuItem(menuViewFillDisplay, False)
            EnableControl(ViewFillDisplay, False)
            CheckControl(ViewFillDisplay, False)

            ' Update View No Tearing menuitem
            Me.ShowMenuItem(menuViewNoTearing, False)
            EnableControl(ViewNoTearing, False)
            CheckControl(ViewNoTearing, False)

            ' Update View Separator
            Me.ShowMenuItem(menuViewSeparator1, False)

            ' Update View Zoom menuitem
            Me.ShowMenuItem(menuViewZoom, False)

            ' Update View Zoom one menuitem
            Me.ShowMenuItem(menuViewZoomOne, False)
            EnableControl(ViewZoomOne, False)

            ' Update View Zoom in menuitem
            Me.ShowMenuItem(menuViewZoomIn, False)
            EnableControl(ViewZoomIn, False)

            ' Update View Zoom out menuitem
            Me.ShowMenuItem(menuViewZoomOut, False)
            EnableControl(ViewZoomOut, False)

            ' Update View Interpolation Mode menuitem
            Me.ShowMenuItem(menuViewInterpolationMode, False)

            ' Update View View Mode menuitem
            Me.ShowMenuItem(menuViewViewMode, False)

            ' Update View ROI-Define Mode menuitem
            Me.ShowMenuItem(menuViewSeparator2, False)
            Me.ShowMenuItem(menuViewROIDefineMode, False)
            EnableControl(ViewROIDefineMode, False)

            ' Update View Show/Hide Modemenuitem
            Me.ShowMenuItem(menuViewShowHideROI, False)
            EnableControl(ViewShowHideROI, False)

            ' Update View ROI Preferences
            Me.ShowMenuItem(menuViewROIPreferences, False)

            ' Update Option
            Me.ShowMenuItem(menuViewSeparator3, False)

            ' Update Digitizer Grab menuItem
            Me.ShowMenuItem(menuDigitizerGrab, False)
            EnableControl(DigitizerGrab, False)

            ' Update Digitizer grab continuous menuItem
            Me.ShowMenuItem(menuDigitizerGrabContinuous, False)
            EnableControl(DigitizerGrabContinuous, False)
            CheckControl(DigitizerGrabContinuous, False)

            ' Update Digitizer halt menu items
            Me.ShowMenuItem(menuDigitizerHalt, False)
            EnableControl(DigitizerHalt, False)
            Me.ShowMenuItem(menuDigitizerSeparator1, False)

            ' Update processing menuitem
            Me.ShowMenuItem(menuProcessingNot, False)
            Me.ShowMenuItem(menuProcessingSharpen, False)
            Me.ShowMenuItem(menuProcessingSmooth, False)
            Me.ShowMenuItem(menuProcessingHorizontalEdge, False)
            Me.ShowMenuItem(menuProcessingVerticalEdge, False)
            Me.ShowMenuItem(menuProcessingLaplacian, False)
            Me.ShowMenuItem(menuProcessingEqualize, False)

            Me.ShowMenuItem(menuProcessingSeparator1, False)

        End If

    End Sub

    ' EnableControl enables and disables a menuItem.
    Private Sub EnableControl(ByVal sControl As MenuItem, ByVal bEnable As Boolean)
        sControl.Enabled = bEnable
    End Sub

    ' EnableControl enables and disables a toolbar button.
    Private Sub EnableControl(ByVal sControl As ToolBarButton, ByVal bEnable As Boolean)
        ' hilite or lolite toolbar button.
        sControl.Enabled = bEnable

        ' hilite or lolite associated menuitem.
        Dim menuItem As MenuItem
        ' The Tag holds the menu item set in Load, so the button and its menu item are always
        ' enabled together.
        menuItem = CType(sControl.Tag, MenuItem)
        menuItem.Enabled = bEnable
    End Sub


    ' CheckControl checks or unchecks a toolbar button or a menuItem.
    Private Sub CheckControl(ByVal sControl As Object, ByVal bCheck As Boolean)

        Dim newMenuItem As MenuItem

        ' Determine the control type.
        Select Case sControl.GetType().Name
            Case "ToolBarButton"

                Dim newToolBarButton As ToolBarButton
                ' Check toolbar button
                newToolBarButton = CType(sControl, ToolBarButton)
                newToolBarButton.Pushed = bCheck

                ' Check associated menuitem
                newMenuItem = CType(newToolBarButton.Tag, MenuItem)
                newMenuItem.Checked = bCheck

            Case "MenuItem"

                ' Check MenuItem
                newMenuItem = CType(sControl, MenuItem)
                newMenuItem.Checked = bCheck

        End Select

    End Sub

    ' ShowMenuItem controls the visibility status of a menuitem.
    Private Sub ShowMenuItem(ByVal mItem As MenuItem, ByVal bShow As Boolean)
        mItem.Visible = bShow

    End Sub

    ' GetCurrentSystem returns the current system as a string.
    Public Function GetCurrentSystem() As String
        ' This text is shown when the system could not be allocated.
        Dim CurrentSystemName As String = "System not allocated"

        If ActiveMILSystem.IsAllocated Then
            Dim SystemName As String
            Dim SystemNumber As String

            SystemName = ActiveMILSystem.SystemName
            SystemNumber = ActiveMILSystem.DeviceNumber.ToString()

            ' The device number follows "Device" with no space; for device 0 the text ends in
            ' "Device0".
            CurrentSystemName = "Current system: " & SystemName & " Device" & SystemNumber
        End If

        Return CurrentSystemName
    End Function

    ' SetViewMode will take the input ViewModeSelected that represents a view mode
    ' and check the check boxes of the different menu items accordingly.
    <CLSCompliant(False)> Public Sub SetViewMode(ByRef CurrentImage As frmImage, _
                                                 ByVal ViewModeSelected As DispViewModeConstants)

        ' Reset all the check boxes of view mode related menu items.
        menuViewViewModeDefault.Checked = False
        menuViewViewModeTransparent.Checked = False
        menuViewViewModeAutoScale.Checked = False
        menuViewViewModeMultiBytes.Checked = False
        menuViewViewModeBitShift2.Checked = False
        menuViewViewModeBitShift4.Checked = False
        menuViewViewModeBitShift8.Checked = False

        ' Select which menu item must be checked.
        Select Case ViewModeSelected
            Case DispViewModeConstants.M_DEFAULT
                menuViewViewModeDefault.Checked = True
            Case CType(16777305, DispViewModeConstants)
                menuViewViewModeTransparent.Checked = True
            Case DispViewModeConstants.M_AUTO_SCALE
                menuViewViewModeAutoScale.Checked = True
            Case DispViewModeConstants.M_MULTI_BYTES
                menuViewViewModeMultiBytes.Checked = True
            Case DispViewModeConstants.M_BIT_SHIFT
                ' A bit shift other than 2, 4 or 8 leaves every view-mode item unchecked.
                Select Case CurrentImage.Display.ViewBitShift
                    Case 2
                        menuViewViewModeBitShift2.Checked = True
                    Case 4
                        menuViewViewModeBitShift4.Checked = True
                    Case 8
                        menuViewViewModeBitShift8.Checked = True
                End Select
        End Select

        ' Set the view mode of the image.
        CurrentImage.Display.ViewMode = ViewModeSelected

    End Sub

    ' HaltDigitizer halts the digitizer if it is grabbing into this mains images buffer.
    Private Sub HaltDigitizer() Handles m_frmImage.HaltDigitizer
        ' Halts the digitizer grab if necessary.
        If IsActiveFormAnImage() Then
            ' The digitizer has no target image until a first grab, so there is nothing to compare
            ' against and nothing to halt.
            If ActiveMILDigitizer.Image Is Nothing Then
                Exit Sub
            End If
            ' The comparison uses MilID, so the digitizer is halted only when it targets this
            ' exact buffer; a grab into another image keeps running.
            If CType(ActiveMILDigitizer.Image, IImage).MilID = m_frmImage.ImageBuffer.MilID Then
                If ActiveMILDigitizer.GrabInProgress Then
                    ActiveMILDigitizer.Halt()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ApplyProcessing runs one named operation on the active image's buffer, halting any grab into
    ''' it first and reporting any failure in a message box.
    ''' </summary>
    Private Sub ApplyProcessing(ByVal strFunction As String)
        Try
            If IsActiveFormAnImage() Then
                Dim imgCurrentImage As frmImage
                imgCurrentImage = CType(Me.ActiveMdiChild, frmImage)

                If Not imgCurrentImage.ImageBuffer.IsAllocated Then
                    Throw New Exception("The target image is not allocated.")
                End If

                ' The digitizer is halted first so a continuous grab does not keep writing into
                ' the buffer while it is processed in place.
                HaltDigitizer()
                Me.Cursor = Cursors.WaitCursor
                Me.MainStatusBar.Panels(STATUS_PANE).Text = "Please wait, " & strFunction & " in progress..."
                ' The wait cursor and status text are set just before this call so they are
                ' painted before the blocking operation. Pending messages, including user input,
                ' are handled here too.
                System.Windows.Forms.Application.DoEvents()

                With ActiveMILImageProcessing

                    ' Source and destination are the same buffer, so each operation overwrites the
                    ' image in place and the original pixels are not kept.
                    .Source1 = imgCurrentImage.ImageBuffer
                    .Destination1 = imgCurrentImage.ImageBuffer

                    ' The strings must match the ones passed by the Processing menu handlers
                    ' exactly. An unmatched string runs no operation, yet the image is still
                    ' marked modified and the status is reset.
                    Select Case strFunction
                        Case "Not"
                            .Not()
                        Case "Sharpen"
                            .Sharpen1(ImpOverscanModeConstants.impOverscanEnable)
                        Case "Smooth"
                            .Smooth(ImpOverscanModeConstants.impOverscanEnable)
                        Case "HorizontalEdge"
                            .HorizontalEdge(ImpOverscanModeConstants.impOverscanEnable)
                        Case "VerticalEdge"
                            .VerticalEdge(ImpOverscanModeConstants.impOverscanEnable)
                        Case "Laplacian"
                            .LaplacianEdge2(ImpOverscanModeConstants.impOverscanEnable)
                        Case "Equalize"
                            .HistogramEqualize(CType(1, ImpEqualizationMethodConstants), 0, 255, 0, 0)
                    End Select

                End With

                ' Mark the image as dirty.
                imgCurrentImage.ImageModified(True)

                MainStatusBar.Panels(STATUS_PANE).Text = "Ready"
                Me.Cursor = Cursors.Default

            End If
        Catch exp As Exception
            Me.Cursor = Cursors.Default
            MainStatusBar.Panels(STATUS_PANE).Text = "Ready"
            MsgBox(exp.Message)
        End Try
    End Sub
#End Region 'mlite class functions

End Class
#End Region 'mmultipledoc class
