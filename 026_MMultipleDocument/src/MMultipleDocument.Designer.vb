Partial Class MMultipleDocument
    Inherits System.Windows.Forms.Form

#Region " windows form designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the windows form designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents menuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents ToolbarImageList As System.Windows.Forms.ImageList
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents menuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents menuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents menuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents menuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileClose As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents MainOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MainSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Separator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuFile As System.Windows.Forms.MenuItem
    Friend WithEvents menuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents menuView As System.Windows.Forms.MenuItem
    Friend WithEvents menuDigitizerGrab As System.Windows.Forms.MenuItem
    Friend WithEvents menuDigitizerGrabContinuous As System.Windows.Forms.MenuItem
    Friend WithEvents menuDigitizerHalt As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessing As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingSharpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingSmooth As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingHorizontalEdge As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingVerticalEdge As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingLaplacian As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingEqualize As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingShowPropertyPages As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewSeparator2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomOne As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomIn As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewToolbar As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewStatusBar As System.Windows.Forms.MenuItem
    Friend WithEvents menuDigitizer As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSaveAll As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSeparator2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomOut As System.Windows.Forms.MenuItem
    Friend WithEvents MainStatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents sbpMainStatusBarready As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpMainStatusBarSystem As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuDigitizerShowPropertyPages As System.Windows.Forms.MenuItem
    Friend WithEvents menuWindowCascade As System.Windows.Forms.MenuItem
    Friend WithEvents menuWindowTileHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents menuWindowTileVertical As System.Windows.Forms.MenuItem
    Friend WithEvents menuWindowArrangeIcons As System.Windows.Forms.MenuItem
    Friend WithEvents FileNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents FileOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents FileSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents FileSaveAll As System.Windows.Forms.ToolBarButton
    Friend WithEvents EditCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents EditCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents EditPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents DigitizerGrab As System.Windows.Forms.ToolBarButton
    Friend WithEvents DigitizerGrabContinuous As System.Windows.Forms.ToolBarButton
    Friend WithEvents DigitizerHalt As System.Windows.Forms.ToolBarButton
    Friend WithEvents ViewZoomOne As System.Windows.Forms.ToolBarButton
    Friend WithEvents ViewZoomIn As System.Windows.Forms.ToolBarButton
    Friend WithEvents ViewZoomOut As System.Windows.Forms.ToolBarButton
    Friend WithEvents ViewOverlay As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuDigitizerSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewFillDisplay As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewOverlay As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewROIDefineMode As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewShowHideROI As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewSeparator3 As System.Windows.Forms.MenuItem
    Friend WithEvents ViewROIDefineMode As System.Windows.Forms.ToolBarButton
    Friend WithEvents ViewShowHideROI As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuViewROIPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSaveROIAs As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoom As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewInterpolationMode As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewInterpolationModeNearestNeighbor As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewInterpolationModeFast As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewMode As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeDefault As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeTransparent As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeAutoScale As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeMultiBytes As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeBitShift2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeBitShift4 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewViewModeBitShift8 As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewNoTearing As System.Windows.Forms.MenuItem
    Friend WithEvents ViewNoTearing As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuViewInterpolationModeDefault As System.Windows.Forms.MenuItem
    Friend WithEvents menuProcessingNot As System.Windows.Forms.MenuItem
    Friend WithEvents ViewFillDisplay As System.Windows.Forms.ToolBarButton

    'note: the following procedure is required by the windows form designer
    'it can be modified using the windows form designer.
    'do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MMultipleDocument))
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.menuFile = New System.Windows.Forms.MenuItem
        Me.menuFileNew = New System.Windows.Forms.MenuItem
        Me.menuFileOpen = New System.Windows.Forms.MenuItem
        Me.menuFileClose = New System.Windows.Forms.MenuItem
        Me.menuFileSave = New System.Windows.Forms.MenuItem
        Me.menuFileSaveAs = New System.Windows.Forms.MenuItem
        Me.menuFileSaveROIAs = New System.Windows.Forms.MenuItem
        Me.menuFileSaveAll = New System.Windows.Forms.MenuItem
        Me.menuFileSeparator2 = New System.Windows.Forms.MenuItem
        Me.menuFileExit = New System.Windows.Forms.MenuItem
        Me.menuEdit = New System.Windows.Forms.MenuItem
        Me.menuEditCut = New System.Windows.Forms.MenuItem
        Me.menuEditCopy = New System.Windows.Forms.MenuItem
        Me.menuEditPaste = New System.Windows.Forms.MenuItem
        Me.menuView = New System.Windows.Forms.MenuItem
        Me.menuViewOverlay = New System.Windows.Forms.MenuItem
        Me.menuViewFillDisplay = New System.Windows.Forms.MenuItem
        Me.menuViewNoTearing = New System.Windows.Forms.MenuItem
        Me.menuViewSeparator1 = New System.Windows.Forms.MenuItem
        Me.menuViewZoom = New System.Windows.Forms.MenuItem
        Me.menuViewZoomOne = New System.Windows.Forms.MenuItem
        Me.menuViewZoomIn = New System.Windows.Forms.MenuItem
        Me.menuViewZoomOut = New System.Windows.Forms.MenuItem
        Me.menuViewInterpolationMode = New System.Windows.Forms.MenuItem
        Me.menuViewInterpolationModeDefault = New System.Windows.Forms.MenuItem
        Me.menuViewInterpolationModeFast = New System.Windows.Forms.MenuItem
        Me.menuViewInterpolationModeNearestNeighbor = New System.Windows.Forms.MenuItem
        Me.menuViewViewMode = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeDefault = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeTransparent = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeAutoScale = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeMultiBytes = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeBitShift2 = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeBitShift4 = New System.Windows.Forms.MenuItem
        Me.menuViewViewModeBitShift8 = New System.Windows.Forms.MenuItem
        Me.menuViewSeparator2 = New System.Windows.Forms.MenuItem
        Me.menuViewROIDefineMode = New System.Windows.Forms.MenuItem
        Me.menuViewShowHideROI = New System.Windows.Forms.MenuItem
        Me.menuViewROIPreferences = New System.Windows.Forms.MenuItem
        Me.menuViewSeparator3 = New System.Windows.Forms.MenuItem
        Me.menuViewToolbar = New System.Windows.Forms.MenuItem
        Me.menuViewStatusBar = New System.Windows.Forms.MenuItem
        Me.menuDigitizer = New System.Windows.Forms.MenuItem
        Me.menuDigitizerGrab = New System.Windows.Forms.MenuItem
        Me.menuDigitizerGrabContinuous = New System.Windows.Forms.MenuItem
        Me.menuDigitizerHalt = New System.Windows.Forms.MenuItem
        Me.menuDigitizerSeparator1 = New System.Windows.Forms.MenuItem
        Me.menuDigitizerShowPropertyPages = New System.Windows.Forms.MenuItem
        Me.menuProcessing = New System.Windows.Forms.MenuItem
        Me.menuProcessingSharpen = New System.Windows.Forms.MenuItem
        Me.menuProcessingSmooth = New System.Windows.Forms.MenuItem
        Me.menuProcessingHorizontalEdge = New System.Windows.Forms.MenuItem
        Me.menuProcessingVerticalEdge = New System.Windows.Forms.MenuItem
        Me.menuProcessingLaplacian = New System.Windows.Forms.MenuItem
        Me.menuProcessingEqualize = New System.Windows.Forms.MenuItem
        Me.menuProcessingSeparator1 = New System.Windows.Forms.MenuItem
        Me.menuProcessingShowPropertyPages = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.menuWindowCascade = New System.Windows.Forms.MenuItem
        Me.menuWindowTileHorizontal = New System.Windows.Forms.MenuItem
        Me.menuWindowTileVertical = New System.Windows.Forms.MenuItem
        Me.menuWindowArrangeIcons = New System.Windows.Forms.MenuItem
        Me.menuHelp = New System.Windows.Forms.MenuItem
        Me.menuHelpAbout = New System.Windows.Forms.MenuItem
        Me.MainToolBar = New System.Windows.Forms.ToolBar
        Me.FileNew = New System.Windows.Forms.ToolBarButton
        Me.FileOpen = New System.Windows.Forms.ToolBarButton
        Me.FileSave = New System.Windows.Forms.ToolBarButton
        Me.FileSaveAll = New System.Windows.Forms.ToolBarButton
        Me.Separator1 = New System.Windows.Forms.ToolBarButton
        Me.EditCut = New System.Windows.Forms.ToolBarButton
        Me.EditCopy = New System.Windows.Forms.ToolBarButton
        Me.EditPaste = New System.Windows.Forms.ToolBarButton
        Me.Separator2 = New System.Windows.Forms.ToolBarButton
        Me.DigitizerGrab = New System.Windows.Forms.ToolBarButton
        Me.DigitizerGrabContinuous = New System.Windows.Forms.ToolBarButton
        Me.DigitizerHalt = New System.Windows.Forms.ToolBarButton
        Me.Separator3 = New System.Windows.Forms.ToolBarButton
        Me.ViewOverlay = New System.Windows.Forms.ToolBarButton
        Me.ViewFillDisplay = New System.Windows.Forms.ToolBarButton
        Me.ViewNoTearing = New System.Windows.Forms.ToolBarButton
        Me.ViewZoomOne = New System.Windows.Forms.ToolBarButton
        Me.ViewZoomIn = New System.Windows.Forms.ToolBarButton
        Me.ViewZoomOut = New System.Windows.Forms.ToolBarButton
        Me.ViewROIDefineMode = New System.Windows.Forms.ToolBarButton
        Me.ViewShowHideROI = New System.Windows.Forms.ToolBarButton
        Me.ToolbarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainStatusBar = New System.Windows.Forms.StatusBar
        Me.sbpMainStatusBarready = New System.Windows.Forms.StatusBarPanel
        Me.sbpMainStatusBarSystem = New System.Windows.Forms.StatusBarPanel
        Me.MainOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.MainSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.menuProcessingNot = New System.Windows.Forms.MenuItem
        CType(Me.sbpMainStatusBarready, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpMainStatusBarSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile, Me.menuEdit, Me.menuView, Me.menuDigitizer, Me.menuProcessing, Me.MenuItem1, Me.menuHelp})
        '
        'menuFile
        '
        Me.menuFile.Index = 0
        Me.menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFileNew, Me.menuFileOpen, Me.menuFileClose, Me.menuFileSave, Me.menuFileSaveAs, Me.menuFileSaveROIAs, Me.menuFileSaveAll, Me.menuFileSeparator2, Me.menuFileExit})
        Me.menuFile.Text = "&File"
        '
        'menuFileNew
        '
        Me.menuFileNew.Index = 0
        Me.menuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.menuFileNew.Text = "&New"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Index = 1
        Me.menuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.menuFileOpen.Text = "&Open..."
        '
        'menuFileClose
        '
        Me.menuFileClose.Index = 2
        Me.menuFileClose.Text = "&Close"
        '
        'menuFileSave
        '
        Me.menuFileSave.Index = 3
        Me.menuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.menuFileSave.Text = "&Save"
        '
        'menuFileSaveAs
        '
        Me.menuFileSaveAs.Index = 4
        Me.menuFileSaveAs.Text = "Save &As..."
        '
        'menuFileSaveROIAs
        '
        Me.menuFileSaveROIAs.Enabled = False
        Me.menuFileSaveROIAs.Index = 5
        Me.menuFileSaveROIAs.Text = "Save ROI As..."
        '
        'menuFileSaveAll
        '
        Me.menuFileSaveAll.Index = 6
        Me.menuFileSaveAll.Text = "Save All"
        '
        'menuFileSeparator2
        '
        Me.menuFileSeparator2.Index = 7
        Me.menuFileSeparator2.Text = "-"
        '
        'menuFileExit
        '
        Me.menuFileExit.Index = 8
        Me.menuFileExit.Text = "E&xit"
        '
        'menuEdit
        '
        Me.menuEdit.Index = 1
        Me.menuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuEditCut, Me.menuEditCopy, Me.menuEditPaste})
        Me.menuEdit.Text = "&Edit"
        '
        'menuEditCut
        '
        Me.menuEditCut.Index = 0
        Me.menuEditCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.menuEditCut.Text = "C&ut"
        '
        'menuEditCopy
        '
        Me.menuEditCopy.Index = 1
        Me.menuEditCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.menuEditCopy.Text = "&Copy"
        '
        'menuEditPaste
        '
        Me.menuEditPaste.Index = 2
        Me.menuEditPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.menuEditPaste.Text = "&Paste"
        '
        'menuView
        '
        Me.menuView.Index = 2
        Me.menuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewOverlay, Me.menuViewFillDisplay, Me.menuViewNoTearing, Me.menuViewSeparator1, Me.menuViewZoom, Me.menuViewInterpolationMode, Me.menuViewViewMode, Me.menuViewSeparator2, Me.menuViewROIDefineMode, Me.menuViewShowHideROI, Me.menuViewROIPreferences, Me.menuViewSeparator3, Me.menuViewToolbar, Me.menuViewStatusBar})
        Me.menuView.Text = "&View"
        '
        'menuViewOverlay
        '
        Me.menuViewOverlay.Index = 0
        Me.menuViewOverlay.Text = "Overlay"
        '
        'menuViewFillDisplay
        '
        Me.menuViewFillDisplay.Index = 1
        Me.menuViewFillDisplay.Text = "Fill Display"
        '
        'menuViewNoTearing
        '
        Me.menuViewNoTearing.Index = 2
        Me.menuViewNoTearing.Text = "No Tearing"
        '
        'menuViewSeparator1
        '
        Me.menuViewSeparator1.Index = 3
        Me.menuViewSeparator1.Text = "-"
        '
        'menuViewZoom
        '
        Me.menuViewZoom.Index = 4
        Me.menuViewZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewZoomOne, Me.menuViewZoomIn, Me.menuViewZoomOut})
        Me.menuViewZoom.Text = "Zoom"
        '
        'menuViewZoomOne
        '
        Me.menuViewZoomOne.Index = 0
        Me.menuViewZoomOne.Text = "Zoom 1"
        '
        'menuViewZoomIn
        '
        Me.menuViewZoomIn.Index = 1
        Me.menuViewZoomIn.Text = "Zoom +"
        '
        'menuViewZoomOut
        '
        Me.menuViewZoomOut.Index = 2
        Me.menuViewZoomOut.Text = "Zoom -"
        '
        'menuViewInterpolationMode
        '
        Me.menuViewInterpolationMode.Index = 5
        Me.menuViewInterpolationMode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewInterpolationModeDefault, Me.menuViewInterpolationModeFast, Me.menuViewInterpolationModeNearestNeighbor})
        Me.menuViewInterpolationMode.Text = "Interpolation Mode"
        '
        'menuViewInterpolationModeDefault
        '
        Me.menuViewInterpolationModeDefault.Checked = True
        Me.menuViewInterpolationModeDefault.Index = 0
        Me.menuViewInterpolationModeDefault.RadioCheck = True
        Me.menuViewInterpolationModeDefault.Text = "Default"
        '
        'menuViewInterpolationModeFast
        '
        Me.menuViewInterpolationModeFast.Index = 1
        Me.menuViewInterpolationModeFast.RadioCheck = True
        Me.menuViewInterpolationModeFast.Text = "Fast"
        '
        'menuViewInterpolationModeNearestNeighbor
        '
        Me.menuViewInterpolationModeNearestNeighbor.Index = 2
        Me.menuViewInterpolationModeNearestNeighbor.RadioCheck = True
        Me.menuViewInterpolationModeNearestNeighbor.Text = "Nearest Neighbor"
        '
        'menuViewViewMode
        '
        Me.menuViewViewMode.Index = 6
        Me.menuViewViewMode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewViewModeDefault, Me.menuViewViewModeTransparent, Me.menuViewViewModeAutoScale, Me.menuViewViewModeMultiBytes, Me.menuViewViewModeBitShift2, Me.menuViewViewModeBitShift4, Me.menuViewViewModeBitShift8})
        Me.menuViewViewMode.Text = "View Mode"
        '
        'menuViewViewModeDefault
        '
        Me.menuViewViewModeDefault.Checked = True
        Me.menuViewViewModeDefault.Index = 0
        Me.menuViewViewModeDefault.RadioCheck = True
        Me.menuViewViewModeDefault.Text = "Default"
        '
        'menuViewViewModeTransparent
        '
        Me.menuViewViewModeTransparent.Index = 1
        Me.menuViewViewModeTransparent.RadioCheck = True
        Me.menuViewViewModeTransparent.Text = "Transparent"
        '
        'menuViewViewModeAutoScale
        '
        Me.menuViewViewModeAutoScale.Index = 2
        Me.menuViewViewModeAutoScale.RadioCheck = True
        Me.menuViewViewModeAutoScale.Text = "Auto Scale"
        '
        'menuViewViewModeMultiBytes
        '
        Me.menuViewViewModeMultiBytes.Index = 3
        Me.menuViewViewModeMultiBytes.RadioCheck = True
        Me.menuViewViewModeMultiBytes.Text = "Multi Bytes"
        '
        'menuViewViewModeBitShift2
        '
        Me.menuViewViewModeBitShift2.Index = 4
        Me.menuViewViewModeBitShift2.RadioCheck = True
        Me.menuViewViewModeBitShift2.Text = "Bit Shift : 2"
        '
        'menuViewViewModeBitShift4
        '
        Me.menuViewViewModeBitShift4.Index = 5
        Me.menuViewViewModeBitShift4.RadioCheck = True
        Me.menuViewViewModeBitShift4.Text = "Bit Shift : 4"
        '
        'menuViewViewModeBitShift8
        '
        Me.menuViewViewModeBitShift8.Index = 6
        Me.menuViewViewModeBitShift8.RadioCheck = True
        Me.menuViewViewModeBitShift8.Text = "Bit Shift : 8"
        '
        'menuViewSeparator2
        '
        Me.menuViewSeparator2.Index = 7
        Me.menuViewSeparator2.Text = "-"
        '
        'menuViewROIDefineMode
        '
        Me.menuViewROIDefineMode.Index = 8
        Me.menuViewROIDefineMode.Text = "ROI-Define Mode"
        '
        'menuViewShowHideROI
        '
        Me.menuViewShowHideROI.Index = 9
        Me.menuViewShowHideROI.Text = "Show/Hide ROI"
        '
        'menuViewROIPreferences
        '
        Me.menuViewROIPreferences.Index = 10
        Me.menuViewROIPreferences.Text = "ROI Preferences..."
        '
        'menuViewSeparator3
        '
        Me.menuViewSeparator3.Index = 11
        Me.menuViewSeparator3.Text = "-"
        '
        'menuViewToolbar
        '
        Me.menuViewToolbar.Checked = True
        Me.menuViewToolbar.Index = 12
        Me.menuViewToolbar.Text = "&Toolbar"
        '
        'menuViewStatusBar
        '
        Me.menuViewStatusBar.Checked = True
        Me.menuViewStatusBar.Index = 13
        Me.menuViewStatusBar.Text = "Status &Bar"
        '
        'menuDigitizer
        '
        Me.menuDigitizer.Index = 3
        Me.menuDigitizer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuDigitizerGrab, Me.menuDigitizerGrabContinuous, Me.menuDigitizerHalt, Me.menuDigitizerSeparator1, Me.menuDigitizerShowPropertyPages})
        Me.menuDigitizer.Text = "&Digitizer"
        '
        'menuDigitizerGrab
        '
        Me.menuDigitizerGrab.Index = 0
        Me.menuDigitizerGrab.Text = "&Grab"
        '
        'menuDigitizerGrabContinuous
        '
        Me.menuDigitizerGrabContinuous.Index = 1
        Me.menuDigitizerGrabContinuous.Text = "Grab &Continuous"
        '
        'menuDigitizerHalt
        '
        Me.menuDigitizerHalt.Index = 2
        Me.menuDigitizerHalt.Text = "&Halt"
        '
        'menuDigitizerSeparator1
        '
        Me.menuDigitizerSeparator1.Index = 3
        Me.menuDigitizerSeparator1.Text = "-"
        '
        'menuDigitizerShowPropertyPages
        '
        Me.menuDigitizerShowPropertyPages.Index = 4
        Me.menuDigitizerShowPropertyPages.Text = "Show &Property Pages..."
        '
        'menuProcessing
        '
        Me.menuProcessing.Index = 4
        Me.menuProcessing.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuProcessingNot, Me.menuProcessingSharpen, Me.menuProcessingSmooth, Me.menuProcessingHorizontalEdge, Me.menuProcessingVerticalEdge, Me.menuProcessingLaplacian, Me.menuProcessingEqualize, Me.menuProcessingSeparator1, Me.menuProcessingShowPropertyPages})
        Me.menuProcessing.Text = "&Processing"
        '
        'menuProcessingSharpen
        '
        Me.menuProcessingSharpen.Index = 1
        Me.menuProcessingSharpen.Text = "&Sharpen"
        '
        'menuProcessingSmooth
        '
        Me.menuProcessingSmooth.Index = 2
        Me.menuProcessingSmooth.Text = "S&mooth"
        '
        'menuProcessingHorizontalEdge
        '
        Me.menuProcessingHorizontalEdge.Index = 3
        Me.menuProcessingHorizontalEdge.Text = "&Horizontal Edge"
        '
        'menuProcessingVerticalEdge
        '
        Me.menuProcessingVerticalEdge.Index = 4
        Me.menuProcessingVerticalEdge.Text = "&Vertical Edge"
        '
        'menuProcessingLaplacian
        '
        Me.menuProcessingLaplacian.Index = 5
        Me.menuProcessingLaplacian.Text = "&Laplacian"
        '
        'menuProcessingEqualize
        '
        Me.menuProcessingEqualize.Index = 6
        Me.menuProcessingEqualize.Text = "&Equalize"
        '
        'menuProcessingSeparator1
        '
        Me.menuProcessingSeparator1.Index = 7
        Me.menuProcessingSeparator1.Text = "-"
        '
        'menuProcessingShowPropertyPages
        '
        Me.menuProcessingShowPropertyPages.Index = 8
        Me.menuProcessingShowPropertyPages.Text = "Show &Property Pages..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuWindowCascade, Me.menuWindowTileHorizontal, Me.menuWindowTileVertical, Me.menuWindowArrangeIcons})
        Me.MenuItem1.Text = "&Window"
        '
        'menuWindowCascade
        '
        Me.menuWindowCascade.Index = 0
        Me.menuWindowCascade.Text = "&Cascade"
        '
        'menuWindowTileHorizontal
        '
        Me.menuWindowTileHorizontal.Index = 1
        Me.menuWindowTileHorizontal.Text = "Tile &Horizontal"
        '
        'menuWindowTileVertical
        '
        Me.menuWindowTileVertical.Index = 2
        Me.menuWindowTileVertical.Text = "Tile &Vertical"
        '
        'menuWindowArrangeIcons
        '
        Me.menuWindowArrangeIcons.Index = 3
        Me.menuWindowArrangeIcons.Text = "&Arrange Icons"
        '
        'menuHelp
        '
        Me.menuHelp.Index = 6
        Me.menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelpAbout})
        Me.menuHelp.Text = "&Help"
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Index = 0
        Me.menuHelpAbout.Text = "&About"
        '
        'MainToolBar
        '
        Me.MainToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.FileNew, Me.FileOpen, Me.FileSave, Me.FileSaveAll, Me.Separator1, Me.EditCut, Me.EditCopy, Me.EditPaste, Me.Separator2, Me.DigitizerGrab, Me.DigitizerGrabContinuous, Me.DigitizerHalt, Me.Separator3, Me.ViewOverlay, Me.ViewFillDisplay, Me.ViewNoTearing, Me.ViewZoomOne, Me.ViewZoomIn, Me.ViewZoomOut, Me.ViewROIDefineMode, Me.ViewShowHideROI})
        Me.MainToolBar.ButtonSize = New System.Drawing.Size(22, 20)
        Me.MainToolBar.DropDownArrows = True
        Me.MainToolBar.ImageList = Me.ToolbarImageList
        Me.MainToolBar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.ShowToolTips = True
        Me.MainToolBar.Size = New System.Drawing.Size(632, 32)
        Me.MainToolBar.TabIndex = 1
        '
        'FileNew
        '
        Me.FileNew.ImageIndex = 0
        Me.FileNew.Name = "FileNew"
        Me.FileNew.Tag = "0"
        '
        'FileOpen
        '
        Me.FileOpen.ImageIndex = 1
        Me.FileOpen.Name = "FileOpen"
        Me.FileOpen.Tag = "1"
        '
        'FileSave
        '
        Me.FileSave.ImageIndex = 2
        Me.FileSave.Name = "FileSave"
        Me.FileSave.Tag = "2"
        '
        'FileSaveAll
        '
        Me.FileSaveAll.ImageIndex = 3
        Me.FileSaveAll.Name = "FileSaveAll"
        Me.FileSaveAll.Tag = "3"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'EditCut
        '
        Me.EditCut.ImageIndex = 5
        Me.EditCut.Name = "EditCut"
        Me.EditCut.Tag = "5"
        '
        'EditCopy
        '
        Me.EditCopy.ImageIndex = 4
        Me.EditCopy.Name = "EditCopy"
        Me.EditCopy.Tag = "4"
        '
        'EditPaste
        '
        Me.EditPaste.ImageIndex = 6
        Me.EditPaste.Name = "EditPaste"
        Me.EditPaste.Tag = "6"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.Separator2.Tag = ""
        '
        'DigitizerGrab
        '
        Me.DigitizerGrab.ImageIndex = 7
        Me.DigitizerGrab.Name = "DigitizerGrab"
        Me.DigitizerGrab.Tag = "7"
        '
        'DigitizerGrabContinuous
        '
        Me.DigitizerGrabContinuous.ImageIndex = 8
        Me.DigitizerGrabContinuous.Name = "DigitizerGrabContinuous"
        Me.DigitizerGrabContinuous.Tag = "8"
        '
        'DigitizerHalt
        '
        Me.DigitizerHalt.ImageIndex = 9
        Me.DigitizerHalt.Name = "DigitizerHalt"
        Me.DigitizerHalt.Tag = "9"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ViewOverlay
        '
        Me.ViewOverlay.ImageIndex = 10
        Me.ViewOverlay.Name = "ViewOverlay"
        Me.ViewOverlay.Tag = "10"
        '
        'ViewFillDisplay
        '
        Me.ViewFillDisplay.ImageIndex = 11
        Me.ViewFillDisplay.Name = "ViewFillDisplay"
        Me.ViewFillDisplay.Tag = "11"
        '
        'ViewNoTearing
        '
        Me.ViewNoTearing.ImageIndex = 17
        Me.ViewNoTearing.Name = "ViewNoTearing"
        Me.ViewNoTearing.Tag = "17"
        '
        'ViewZoomOne
        '
        Me.ViewZoomOne.ImageIndex = 12
        Me.ViewZoomOne.Name = "ViewZoomOne"
        Me.ViewZoomOne.Tag = "12"
        '
        'ViewZoomIn
        '
        Me.ViewZoomIn.ImageIndex = 13
        Me.ViewZoomIn.Name = "ViewZoomIn"
        Me.ViewZoomIn.Tag = "13"
        '
        'ViewZoomOut
        '
        Me.ViewZoomOut.ImageIndex = 14
        Me.ViewZoomOut.Name = "ViewZoomOut"
        Me.ViewZoomOut.Tag = "14"
        '
        'ViewROIDefineMode
        '
        Me.ViewROIDefineMode.ImageIndex = 15
        Me.ViewROIDefineMode.Name = "ViewROIDefineMode"
        Me.ViewROIDefineMode.Tag = "15"
        '
        'ViewShowHideROI
        '
        Me.ViewShowHideROI.ImageIndex = 16
        Me.ViewShowHideROI.Name = "ViewShowHideROI"
        Me.ViewShowHideROI.Tag = "16"
        '
        'ToolbarImageList
        '
        Me.ToolbarImageList.ImageStream = CType(resources.GetObject("ToolbarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolbarImageList.TransparentColor = System.Drawing.Color.Silver
        Me.ToolbarImageList.Images.SetKeyName(0, "")
        Me.ToolbarImageList.Images.SetKeyName(1, "")
        Me.ToolbarImageList.Images.SetKeyName(2, "")
        Me.ToolbarImageList.Images.SetKeyName(3, "")
        Me.ToolbarImageList.Images.SetKeyName(4, "")
        Me.ToolbarImageList.Images.SetKeyName(5, "")
        Me.ToolbarImageList.Images.SetKeyName(6, "")
        Me.ToolbarImageList.Images.SetKeyName(7, "")
        Me.ToolbarImageList.Images.SetKeyName(8, "")
        Me.ToolbarImageList.Images.SetKeyName(9, "")
        Me.ToolbarImageList.Images.SetKeyName(10, "")
        Me.ToolbarImageList.Images.SetKeyName(11, "")
        Me.ToolbarImageList.Images.SetKeyName(12, "")
        Me.ToolbarImageList.Images.SetKeyName(13, "")
        Me.ToolbarImageList.Images.SetKeyName(14, "")
        Me.ToolbarImageList.Images.SetKeyName(15, "")
        Me.ToolbarImageList.Images.SetKeyName(16, "")
        Me.ToolbarImageList.Images.SetKeyName(17, "")
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 384)
        Me.MainStatusBar.Name = "MainStatusBar"
        Me.MainStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpMainStatusBarready, Me.sbpMainStatusBarSystem})
        Me.MainStatusBar.ShowPanels = True
        Me.MainStatusBar.Size = New System.Drawing.Size(632, 22)
        Me.MainStatusBar.TabIndex = 2
        '
        'sbpMainStatusBarready
        '
        Me.sbpMainStatusBarready.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpMainStatusBarready.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpMainStatusBarready.Name = "sbpMainStatusBarready"
        Me.sbpMainStatusBarready.Text = "Ready"
        Me.sbpMainStatusBarready.Width = 565
        '
        'sbpMainStatusBarSystem
        '
        Me.sbpMainStatusBarSystem.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpMainStatusBarSystem.Name = "sbpMainStatusBarSystem"
        Me.sbpMainStatusBarSystem.Text = "System"
        Me.sbpMainStatusBarSystem.Width = 50
        '
        'menuProcessingNot
        '
        Me.menuProcessingNot.Index = 0
        Me.menuProcessingNot.Text = "&Not"
        '
        'MMultipleDocument
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 406)
        Me.Controls.Add(Me.MainStatusBar)
        Me.Controls.Add(Me.MainToolBar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu
        Me.Name = "MMultipleDocument"
        Me.Text = "MMultipleDocument"
        CType(Me.sbpMainStatusBarready, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpMainStatusBarSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
