''' <summary>
''' Runs a calibration demo as a fixed sequence of steps driven by the Next button: Load shows a
''' distorted grid, and every click has ExampleHelpers.AdjustStepNumber update StepNumber before
''' cmdNext_Click runs the matching Select Case branch. Steps 2 to 4 work with Calibration: they
''' calibrate from a grid, correct it, measure a board in world and pixel units and correct the
''' board image. Steps 5 to 9 switch to TsaiCalibration: they calibrate from a perspective grid and
''' measure circle radii at two heights through coordinate-system transformations 1 and 2. They then
''' move the camera with transformations 3 and 4 and measure again. ImageBuffer, listResults, the
''' overlay GraphicContext and the Metrology feature list are shared across steps, so each step
''' depends on the state the previous ones left behind.
''' </summary>
Public Class frmExample

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must finish before the Load handler runs, because that handler uses the
    ''' designer-created ImageBuffer, lblComment and display objects.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Class Variables "
    'Source image file.
    Private Const EXAMPLE_GRID_IMAGE As String = "CalGrid.mim"
    ''' <summary>
    ''' Each of these file names is appended to Application.ActiveMILImagesPath by plain string
    ''' concatenation, with no separator inserted between them.
    ''' </summary>
    Private Const EXAMPLE_BOARD_IMAGE As String = "CalBoard.mim"
    ''' <summary>
    ''' This grid is the input to the Tsai calibration in step 6, and it is separate from the grid
    ''' used for the first calibration.
    ''' </summary>
    Private Const TSAI_GRID_IMAGE As String = "CalGridOriginal.mim"
    ''' <summary>
    ''' Both circle measurements in steps 7 and 9 are taken from the object shown in this image or
    ''' in the moved one below.
    ''' </summary>
    Private Const TSAI_ORIGINAL_IMAGE As String = "CalObjOriginal.mim"
    ''' <summary>
    ''' This image is loaded in step 8, after transformations 3 and 4 have been applied to
    ''' TsaiCalibration.
    ''' </summary>
    Private Const TSAI_MOVED_IMAGE As String = "CalObjMoved.mim"

    'Creation of data set of circle position (z) for tsai calibration.
    Private Const CIRCLE1_POSITION As Double = -0.175
    ''' <summary>
    ''' These heights serve only as row labels in listResults, rounded to two decimals. The circles
    ''' are told apart in the code by applying transformation 1 or 2 before each measurement.
    ''' </summary>
    Private Const CIRCLE2_POSITION As Double = -4.175

    ''' <summary>
    ''' The Select Case in cmdNext_Click reads this value after ExampleHelpers.AdjustStepNumber(Me)
    ''' has run. It starts at 1, the lowest case handled is 2, and both error handlers reset it to
    ''' 0.
    ''' </summary>
    Public StepNumber As Int32 = 1
#End Region

#Region " Application entry point. "
    '*******************************************************************************
    '
    'Main
    '
    'Main entry point of the Visual Basic application. Note that there are more optimized
    'methods, but this code is better suited to introduce to new calibration users.
    '
    '*******************************************************************************
    Public Shared Sub Main()
        ' Runs the message loop on the default form instance, so the Load handler fires before any
        ' step runs.
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub
#End Region

#Region " Form and Calibration handlers "
    '*******************************************************************************
    '
    'frmExample_Load
    '
    'Form load event handler. Called when loading the form and all its objects.
    '
    '*******************************************************************************
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' An error here does not close the form; it only resets StepNumber, so the first Next
        ' click goes through the same dispatch as a normal run.
        Try
            'Load and display the grid.
            Dim FullImageFilename As String
            ' Concatenation: if the images path lacks a trailing separator, the result is a file
            ' name that Load cannot find, and the Catch below reports it.
            FullImageFilename = Application.ActiveMILImagesPath & EXAMPLE_GRID_IMAGE
            ImageBuffer.Load(FullImageFilename, True)
            ' The form is sized to the loaded image before it is positioned, so the next line
            ' places the already-resized window.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

            ' Puts the form's top-left corner at the desktop origin, leaving room for the image
            ' beside or below it.
            Me.SetDesktopLocation(0, 0)

            'Display step info to the user.
            lblComment.Text = "The displayed grid has been grabbed with a high distortion camera and will be used to calibrate the camera." & _
                   System.Environment.NewLine & _
                   "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            'Exit if error.
            MessageBox.Show(ex.Message & System.Environment.NewLine & System.Environment.NewLine & _
                            "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Zero is outside every handled case, which sends the next click into Case Else.
            StepNumber = 0
        End Try

    End Sub

    '*******************************************************************************
    '
    'cmdNext_Click
    '
    'Next button click event handler. Process all the steps of the example.
    '
    '*******************************************************************************
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        ' Any exception in a step shows its message here, enables the button again and sets
        ' StepNumber to 0 so the next click ends the example.
        Try
            'Move to the next step and run it.
            ExampleHelpers.AdjustStepNumber(Me)

            'Calibration example flow control
            Select Case StepNumber
                ' Each case disables cmdNext while it works and re-enables and focuses it at the
                ' end, so Enter triggers the next step. If a step fails partway, the Catch
                ' re-enables the button instead.
                Case 2
                    cmdNext.Enabled = False

                    'Map grid points to real world coordinates (cm).
                    Calibration.CalibrateGrid(ImageBuffer, False)

                    'Correct the distorted grid image.
                    Calibration.CorrectImage(ImageBuffer, ImageBuffer, _
                                             Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants.M_BILINEAR, _
                                             Matrox.ActiveMIL.Calibration.CalOverscanModeConstants.M_OVERSCAN_CLEAR)

                    ' Only the text changes here; the corrected image stays in ImageBuffer until
                    ' step 3 reloads it.
                    lblComment.Text = "The camera has been calibrated and the image of the grid has been transformed to remove its distortions." & _
                           System.Environment.NewLine & _
                           "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' This step relies on Calibration having been built in step 2; the board image is
                ' corrected later, in step 4.
                Case 3
                    cmdNext.Enabled = False

                    'Load and assign the calibration to the displayed image using CalBoard.mim, grabbed with the same camera.
                    Dim FullImageFilename As String
                    FullImageFilename = Application.ActiveMILImagesPath & EXAMPLE_BOARD_IMAGE
                    ImageBuffer.Load(FullImageFilename, True)
                    ' With the calibration attached, the marker results read below are reported in
                    ' whatever units Calibration.OutputUnits selects when they are read.
                    ImageBuffer.Calibration = Calibration

                    'Find the board using the edge marker tool.
                    Measurement.FindMarker(1)

                    'Save the result from the first marker.
                    Dim GridWidth As Double
                    ' This width is read before OutputUnits is changed in this step, and the table
                    ' shows it with a cm label.
                    GridWidth = Measurement.Results(1).Width

                    'Use uncalibrated value in pixels to draw edges.
                    Dim X1 As Double, Y1 As Double, X2 As Double, Y2 As Double

                    'Change the output unit to pixels.
                    Calibration.OutputUnits = Matrox.ActiveMIL.Calibration.CalOutputUnitConstants.M_CALIBRATION_UNITS_PIXEL

                    'Distances in pixels.
                    Dim Calibratedwidth As Double, Calibratedwidth2 As Double
                    ' No new FindMarker call happens between the unit change and this block, so
                    ' the same result is read again. This time the width and edge positions come
                    ' back in pixels, which is the space the overlay is drawn in.
                    With Measurement.Results(1)
                        Calibratedwidth = .Width
                        X1 = .Edge1.PositionX
                        Y1 = .Edge1.PositionY
                        X2 = .Edge2.PositionX
                        ' The edge coordinates are kept so the text label can be placed next to
                        ' the drawn segment.
                        Y2 = .Edge2.PositionY

                        'Draw the distance.
                        .Draw(GraphicContext, Matrox.ActiveMIL.Measurement.MeasDrawOperationConstants.M_DISTANCE_SEGMENT)
                    End With

                    'Write the distance.
                    GraphicContextText.DrawingRegion.CenterX = Convert.ToInt32(X1)
                    ' The label sits at the first edge's X and halfway between the two edge Y
                    ' values. For example, Y1 = 100 and Y2 = 180 give (80 / 2) + 100 = 140, and
                    ' Convert.ToInt32 rounds a .5 result to the even integer.
                    GraphicContextText.DrawingRegion.CenterY = Convert.ToInt32(((Y2 - Y1) / 2) + Y1)
                    GraphicContextText.Text("Distance 1")

                    'Find and use uncalibrated value in pixels to draw edges.
                    Measurement.FindMarker(2)

                    'Second calibrated distance in world units.
                    Calibration.OutputUnits = Matrox.ActiveMIL.Calibration.CalOutputUnitConstants.M_CALIBRATION_UNITS_WORLD
                    ' Units are set back to world before this width is read, so Calibratedwidth3
                    ' is shown with the cm label in the table.
                    Dim Calibratedwidth3 As Double
                    Calibratedwidth3 = Measurement.Results(1).Width

                    'Second uncalibrated distance in pixels.
                    Calibration.OutputUnits = Matrox.ActiveMIL.Calibration.CalOutputUnitConstants.M_CALIBRATION_UNITS_PIXEL
                    ' After switching back to pixels, this block fills the pixel width and the
                    ' edge points used for drawing and label placement.
                    With Measurement.Results(1)
                        'Get result of second marker.
                        Calibratedwidth2 = .Width
                        X1 = .Edge1.PositionX
                        Y1 = .Edge1.PositionY
                        X2 = .Edge2.PositionX
                        Y2 = .Edge2.PositionY

                        'Draw the uncalibrated distance in pixels.
                        .Draw(GraphicContext, Matrox.ActiveMIL.Measurement.MeasDrawOperationConstants.M_DISTANCE_SEGMENT)

                    End With

                    'Write the second distance.
                    GraphicContextText.DrawingRegion.CenterX = Convert.ToInt32(X1)
                    ' Uses the same midpoint rule as the first label.
                    GraphicContextText.DrawingRegion.CenterY = Convert.ToInt32(((Y2 - Y1) / 2) + Y1)
                    GraphicContextText.Text("Distance 2")

                    'Display the results table.
                    With listResults
                        ' Row 0 holds the world widths and row 1 holds the pixel widths, with one
                        ' sub-item column per distance. Items(0) and Items(1) point at the rows
                        ' just added because no earlier step puts items in listResults.
                        .Items.Add("Calibrated unit :")
                        ' Widths are rounded to two decimals for display only; the stored Double
                        ' values are unchanged.
                        .Items(0).SubItems.Add(Math.Round(GridWidth, 2).ToString & " cm")
                        .Items(0).SubItems.Add(Math.Round(Calibratedwidth3, 2).ToString & " cm")

                        .Items.Add("Uncalibrated unit :")
                        .Items(1).SubItems.Add(Math.Round(Calibratedwidth, 2).ToString & " pixels")
                        .Items(1).SubItems.Add(Math.Round(Calibratedwidth2, 2).ToString & " pixels")

                    End With

                    ' The overlay drawings and the table stay visible until step 4 clears the
                    ' overlay and step 5 clears the list.
                    lblComment.Text = "A distorted image grabbed with the same camera was loaded and calibrated measurements were done to evaluate the board's dimensions." & _
                              System.Environment.NewLine & _
                              "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' This step works on the board image loaded in step 3, which still has Calibration
                ' attached.
                Case 4
                    cmdNext.Enabled = False

                    'Clear displayed markers on the overlay.
                    Dim KeyColor As Int32
                    ' ColorTranslator.ToOle turns the .NET Color into the integer OLE form, with
                    ' red in the low byte, so pure red (255, 0, 0) becomes 255. Clearing the
                    ' overlay to the key color erases the segments and labels drawn in step 3.
                    KeyColor = ColorTranslator.ToOle(Display.OverlayKeyColor)
                    Display.OverlayImage.Clear(KeyColor)

                    'Correct the camera distortions.
                    Calibration.CorrectImage(ImageBuffer, ImageBuffer, _
                                             Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants.M_BILINEAR, _
                                             Matrox.ActiveMIL.Calibration.CalOverscanModeConstants.M_OVERSCAN_CLEAR)

                    ' After this step, Calibration is not used again; the remaining steps use
                    ' TsaiCalibration.
                    lblComment.Text = "The image was corrected to remove its distortions." & _
                            System.Environment.NewLine & _
                            "Click <Next> or press <Enter> to run Tsai calibration example."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' This step loads a new image, so the form is resized again to fit the new image
                ' size.
                Case 5
                    cmdNext.Enabled = False

                    'Load and display the grid.
                    Dim FullImageFilename As String
                    FullImageFilename = Application.ActiveMILImagesPath & TSAI_GRID_IMAGE
                    ImageBuffer.Load(FullImageFilename, True)

                    'Display and adjust the form depending upon the image.
                    ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

                    'Clear results.
                    listResults.Clear()


                    'Display step info to the user.
                    lblComment.Text = "The displayed grid has been grabbed with a high perspective camera and will be used to calibrate the camera." & _
                            System.Environment.NewLine & _
                            "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 6
                    cmdNext.Enabled = False

                    'Calibrate the camera using tsai method.
                    TsaiCalibration.CalibrateGrid(ImageBuffer)

                    lblComment.Text = "The camera has been calibrated." & _
                                System.Environment.NewLine & _
                                "Click <Next> or press <Enter> to continue."

                    'Display extrinsic camera information.
                    ShowCameraInformation()

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' The two height measurements share one pattern. Each applies a transformation,
                ' attaches the calibration, adds a ring feature, calculates, draws, records the
                ' radius and removes the feature.
                Case 7
                    cmdNext.Enabled = False

                    'Load and display the first image.
                    Dim FullImageFilename As String
                    FullImageFilename = Application.ActiveMILImagesPath & TSAI_ORIGINAL_IMAGE
                    ' The calibration is attached only after the transformation below, so the
                    ' image is connected to TsaiCalibration once the relative system has been
                    ' placed.
                    ImageBuffer.Load(FullImageFilename, True)

                    'Built the first coordinates system.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(1, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_RELATIVE_COORDINATE_SYSTEM, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_TRANSLATION_AND_ROTATION)

                    'Connect calibration to image.
                    ImageBuffer.Calibration = TsaiCalibration

                    'Add and calculate measured feature for circle position (z)= -0.175.
                    Dim FeatureNumber As Int32
                    ' The returned index addresses this feature. Later blocks use Item(1)
                    ' directly, which works because each block removes its feature before the next
                    ' one is added.
                    FeatureNumber = Metrology.Features.AddMeasuredFeature(Matrox.ActiveMIL.Metrology.MetMeasuredGeometryConstants.M_RING_SEGMENT, _
                                                                          Matrox.ActiveMIL.Metrology.MetMeasuredBuildOperationConstants.M_DEFAULT)
                    ' Searches an annulus centred at (2.3, 3.9) between radii 1.25 and 2.3, a band
                    ' 1.05 wide in which the circle edge must lie.
                    With Metrology.Features.Item(FeatureNumber).MeasuredParameters.Region.Ring
                        .CenterX = 2.3
                        .CenterY = 3.9
                        .StartRadius = 1.25
                        .EndRadius = 2.3
                    End With
                    ' Results are produced only by this call, so the region must be fully set
                    ' before it runs.
                    Metrology.Calculate()
                    ' The features are drawn twice: first in blue with the default drawing, then
                    ' in magenta with the Or-combined major and radius flags on top.
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(0, 100, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_DEFAULT)
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(255, 0, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_MAJOR Or Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_RADIUS)

                    With listResults
                        'Create listResults column and rows:
                        .Clear()
                        ' Each column is a third and a half of the list width. For example, a
                        ' width of 350 gives 350 / 3.5 = 100 pixels, so the three columns fill 6/7
                        ' of the list. Convert.ToInt32 and CType both round a Double to the
                        ' nearest integer, with ties going to even.
                        .Columns.Add("Circle position (z)", Convert.ToInt32(listResults.Width / 3.5), HorizontalAlignment.Left)
                        .Columns.Add("Measured feature", CType((listResults.Width / 3.5), Int32), HorizontalAlignment.Left)
                        .Columns.Add("Value", Convert.ToInt32(listResults.Width / 3.5), HorizontalAlignment.Left)

                        ' Row 0 is labelled with the first height. The list was just cleared, so
                        ' this is index 0.
                        .Items.Add(Math.Round(CIRCLE1_POSITION, 2).ToString)
                        .Items(0).SubItems.Add("Radius")

                        'There is always one circle per measured feature.
                        .Items(0).SubItems.Add(Math.Round(Metrology.Results.Features.Item(1).Circles.Item(1).Radius, 3).ToString)
                    End With

                    'Delete the first feature to reuse it.
                    Metrology.Features.Remove(1)


                    'Build the second coordinate system.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(2, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_RELATIVE_COORDINATE_SYSTEM, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_TRANSLATION_AND_ROTATION)

                    'Connect calibration to image.
                    ImageBuffer.Calibration = TsaiCalibration

                    'Add and calculate measured feature for circle position (z)= -4.175.
                    Metrology.Features.AddMeasuredFeature(Matrox.ActiveMIL.Metrology.MetMeasuredGeometryConstants.M_RING_SEGMENT, _
                                                          Matrox.ActiveMIL.Metrology.MetMeasuredBuildOperationConstants.M_DEFAULT)
                    ' Item(1) is valid here without a saved index because the list was emptied
                    ' just above.
                    With Metrology.Features.Item(1).MeasuredParameters.Region.Ring
                        ' The second annulus uses the same 1.25 to 2.3 radius band, centred at
                        ' (10.7, 11.1).
                        .CenterX = 10.7
                        .CenterY = 11.1
                        .StartRadius = 1.25
                        .EndRadius = 2.3
                    End With
                    Metrology.Calculate()
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(0, 100, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_DEFAULT)
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(255, 0, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_MAJOR Or Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_RADIUS)

                    With listResults
                        'Display the new result.
                        .Items.Add(Math.Round(CIRCLE2_POSITION, 2).ToString)
                        ' Index 1 is the second row; it was added right after row 0 with no clear
                        ' in between.
                        .Items(1).SubItems.Add("Radius")

                        'There is always one circle per measured feature.
                        .Items(1).SubItems.Add(Math.Round(Metrology.Results.Features.Item(1).Circles.Item(1).Radius, 3).ToString)
                    End With

                    'Delete the feature.
                    Metrology.Features.Remove(1)

                    ' This step ends with the feature list empty, which step 9 relies on when it
                    ' uses Item(1).
                    lblComment.Text = "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' The calibration is detached and the overlay cleared before the camera is moved,
                ' so nothing from the previous pose stays drawn over the new image.
                Case 8
                    cmdNext.Enabled = False

                    'Clear the overlay display.
                    Display.ClearOverlay()

                    'Disconnect calibration grid.
                    ImageBuffer.Calibration = Nothing

                    'Change the camera position (x, y, z) according to these coordinate systems
                    'transformations.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(3, Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                            Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_TOOL_COORDINATE_SYSTEM, _
                                                                            Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_TRANSLATION_AND_ROTATION)

                    ' Transformations 3 and 4 are both applied to the tool coordinate system, one
                    ' as translation and rotation and the other as rotation from XYZ angles, and
                    ' they run in this order.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(4, Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                            Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_TOOL_COORDINATE_SYSTEM, _
                                                                            Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_ROTATION_XYZ_GIVEN_XYZ_ANGLES)

                    'Display the moved circle.
                    Dim FullImageFilename As String
                    FullImageFilename = Application.ActiveMILImagesPath & TSAI_MOVED_IMAGE
                    ' The moved image is loaded after the transformations, so it pairs with the
                    ' new pose reported below.
                    ImageBuffer.Load(FullImageFilename, True)

                    lblComment.Text = "Calibration module moved camera position and camera orientation according to known encoder transformation." & _
                                System.Environment.NewLine & _
                                "Click <Next> or press <Enter> to continue."

                    'Display extrinsic camera information.
                    ShowCameraInformation()

                    ' ShowCameraInformation runs after transformations 3 and 4, so the table shows
                    ' the camera pose they produced.
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' This step repeats the step 7 pattern on the moved image, with different ring
                ' centres and the transformations reapplied on top of the moved camera.
                Case 9
                    cmdNext.Enabled = False

                    'Build the first coordinates system.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(1, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_RELATIVE_COORDINATE_SYSTEM, _
                                                                         Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_TRANSLATION_AND_ROTATION)

                    'Create the first measured feature on the circle #3.
                    ImageBuffer.Calibration = TsaiCalibration
                    Metrology.Features.AddMeasuredFeature(Matrox.ActiveMIL.Metrology.MetMeasuredGeometryConstants.M_RING_SEGMENT, _
                                                          Matrox.ActiveMIL.Metrology.MetMeasuredBuildOperationConstants.M_DEFAULT)
                    ' Annulus centred at (8.6, 2.5) with the same 1.25 to 2.3 radius band as in
                    ' step 7.
                    With Metrology.Features.Item(1).MeasuredParameters.Region.Ring
                        .CenterX = 8.6
                        .CenterY = 2.5
                        .StartRadius = 1.25
                        .EndRadius = 2.3
                    End With
                    Metrology.Calculate()
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(0, 100, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_DEFAULT)
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(255, 0, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_MAJOR Or Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_RADIUS)

                    ' Clearing the list removes the camera table from step 8, including its
                    ' columns, before the three measurement columns are rebuilt.
                    With listResults
                        'Create listResults column and row:
                        .Clear()
                        .Columns.Add("Circle position (z)", Convert.ToInt32(listResults.Width / 3.5), HorizontalAlignment.Left)
                        .Columns.Add("Measured feature", CType((listResults.Width / 3.5), Int32), HorizontalAlignment.Left)
                        .Columns.Add("Value", Convert.ToInt32(listResults.Width / 3.5), HorizontalAlignment.Left)

                        .Items.Add(Math.Round(CIRCLE1_POSITION, 2).ToString)
                        .Items(0).SubItems.Add("Radius")

                        'There is always one circle per measured feature.
                        .Items(0).SubItems.Add(Math.Round(Metrology.Results.Features.Item(1).Circles.Item(1).Radius, 3).ToString)
                    End With

                    'Delete the first feature.
                    Metrology.Features.Remove(1)

                    'Build the second coordinate system.
                    TsaiCalibration.CoordinateSystem.ApplyTransformation(2, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_RELATIVE_COORDINATE_SYSTEM, _
                                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemOperationConstants.M_TRANSLATION_AND_ROTATION)

                    'Connect calibration to image.
                    ImageBuffer.Calibration = TsaiCalibration

                    'Add and calculate measured feature on the circle #4.
                    Metrology.Features.AddMeasuredFeature(Matrox.ActiveMIL.Metrology.MetMeasuredGeometryConstants.M_RING_SEGMENT, _
                                                          Matrox.ActiveMIL.Metrology.MetMeasuredBuildOperationConstants.M_DEFAULT)
                    ' Annulus centred at (7.9, 13.2), measured after transformation 2 has been
                    ' applied.
                    With Metrology.Features.Item(1).MeasuredParameters.Region.Ring
                        .CenterX = 7.9
                        .CenterY = 13.2
                        .StartRadius = 1.25
                        .EndRadius = 2.3
                    End With
                    Metrology.Calculate()
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(0, 100, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_DEFAULT)
                    GraphicContext.ForegroundColor = Drawing.Color.FromArgb(255, 0, 255)
                    Metrology.Results.Features.Draw(GraphicContext, Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_MAJOR Or Matrox.ActiveMIL.Metrology.MetFeatureDrawingOperationConstants.M_RADIUS)

                    With listResults
                        'Display the new result.
                        .Items.Add(Math.Round(CIRCLE2_POSITION, 2).ToString)
                        .Items(1).SubItems.Add("Radius")

                        'There is always one circle per measured feature.
                        .Items(1).SubItems.Add(Math.Round(Metrology.Results.Features.Item(1).Circles.Item(1).Radius, 3).ToString)
                    End With

                    ' The last measured feature is not removed; the next click goes to Case Else
                    ' and closes the form.
                    lblComment.Text = "Click <Next> or press <Enter> to end."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                ' Any StepNumber outside 2 to 9 arrives here, including the value reached after
                ' the last step and the value following an error reset.
                Case Else
                    'Stop the execution.
                    Me.Close()

            End Select

        Catch ex As Exception
            'Exit if error.
            MessageBox.Show(ex.Message & System.Environment.NewLine & System.Environment.NewLine & _
                            "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Resets the sequence so the next click is routed to Case Else.
            StepNumber = 0
            ' Re-enables the button because a step may have thrown after disabling it, which would
            ' otherwise leave no way to continue.
            cmdNext.Enabled = True
        End Try

    End Sub
#End Region

#Region " Helpers "
    '*******************************************************************************
    '
    'ShowCameraInformation
    '
    'Retrieve camera extrinsic coefficients and display it.
    '
    '*******************************************************************************
    Private Sub ShowCameraInformation()
        'X, Y, Z translation
        Dim Cx As Double, Cy As Double, Cz As Double
        ' Cx, Cy and Cz are filled by this call with the camera position relative to the absolute
        ' coordinate system.
        TsaiCalibration.CoordinateSystem.GetTranslation(Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_CAMERA_COORDINATE_SYSTEM, _
                                                        Cx, Cy, Cz)

        'X, Y, Z rotation
        Dim Cpitch As Double, Croll As Double, Cyaw As Double
        ' The outputs come back in yaw, pitch, roll order, and the display line below keeps that
        ' same order.
        TsaiCalibration.CoordinateSystem.GetRotationYXZ(Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_ABSOLUTE_COORDINATE_SYSTEM, _
                                                        Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants.M_CAMERA_COORDINATE_SYSTEM, _
                                                        Cyaw, Cpitch, Croll)

        'Display rotation and translation.
        listResults.Clear()
        ' Width / 2 and Width / 3 add up to 5/6 of the list. For example, a width of 300 gives 150
        ' and 100 pixels.
        listResults.Columns.Add("Camera parameter", Convert.ToInt32(listResults.Width / 2), HorizontalAlignment.Left)
        listResults.Columns.Add("Value", CType((listResults.Width / 3), Int32), HorizontalAlignment.Left)

        With listResults
            .Items.Add("Position in cm (x, y, z): ")
            ' The "F" format gives fixed-point text with the current culture's default number of
            ' decimal digits, which is commonly two, so 12.3456 would show as 12.35.
            .Items(0).SubItems.Add("(" & Cx.ToString("F") & ", " & Cy.ToString("F") & ", " & _
                                         Cz.ToString("F") & ")")
            .Items.Add("Orientation in degrees (yaw, pitch, roll): ")
            ' Rows 0 and 1 are the first rows after the Clear above, so these indices point at the
            ' items just added.
            .Items(1).SubItems.Add("(" & Cyaw.ToString("F") & ", " & Cpitch.ToString("F") & ", " & _
                                         Croll.ToString("F") & ")")
        End With
    End Sub
#End Region
End Class
