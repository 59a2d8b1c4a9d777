#Region " Imports "

Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.PatternMatching
Imports Matrox.ActiveMIL.ImageProcessing

#End Region

''' <summary>
''' Wizard-style form. Each click on Next runs one step of the demonstration, chosen by StepNumber.
''' The Ax controls it uses, including the predefined models 1 and 2, are created in
''' InitializeComponent.
''' </summary>
Public Class frmExample

#Region " Constructor "

    'This call is required by the Windows Form Designer.
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Constant definitions "

    ' Loading of the images...
    Const EXAMPLE_IMAGE = "CircuitsBoard.mim"
    ' Loading of the image for the dynamic allocation of a model...
    Const EXAMPLE_IMAGE2 = "Wafer.mim"
    Const EXAMPLE_IMAGE3 = "WaferShifted.mim"

    ''' <summary>
    ''' The expected shift in step 2 has half-pixel fractions, so the position error reported there
    ''' shows sub-pixel accuracy rather than a whole-pixel match.
    ''' </summary>
    Const FIND_AUTO_X = 4.5#
    Const FIND_AUTO_Y = 7.5#

    ''' <summary>
    ''' Passed to AddAutomatic in step 5 as the width and height of the model to be selected.
    ''' </summary>
    Const AUTO_MODEL_WIDTH = 64
    Const AUTO_MODEL_HEIGHT = 64

    ''' <summary>
    ''' Angles run from +10 down to -10 in steps of 1, including both ends, so step 4 makes 21
    ''' searches.
    ''' </summary>
    Const ROTATED_FIND_ROTATION_DELTA_ANGLE = 10
    Const ROTATED_FIND_ROTATION_ANGLE_STEP = 1
    ''' <summary>
    ''' Converts degrees to radians, e.g. 10 degrees gives about 0.1745 rad.
    ''' </summary>
    Const ROTATED_FIND_RAD_PER_DEG = 0.01745329251#   ' 2.0*PI/360.0

#End Region

#Region " Variables "

    ''' <summary>
    ''' Set to 0 by the load handler when initialization fails. Any value that cmdNext_Click does
    ''' not handle closes the form.
    ''' </summary>
    Public StepNumber As Integer = 1

#End Region

#Region " Initialization "

    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the My.Forms default instance, so frmExample is created through My.Forms rather
        ' than with an explicit New.
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

#End Region

#Region " Form events "


#Region "************* Loading form *************"

    ' Form load event: perform the specific part of the initialization
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ImageFileName As String
        Dim InstructionsString As String

        ' Executed in a Try-Catch block to trap and display runtime errors
        Try

            ' Restoring the MIL image.
            ImageFileName = Application.ActiveMILImagesPath + EXAMPLE_IMAGE
            ' All three buffers are loaded from the same file. ImageSource is only ever read
            ' afterwards, so later steps can use it to restore the others.
            ImageBuffer.Load(ImageFileName, True)

            ' Allocating the source and target image.
            ImageSource.Load(ImageFileName, True)
            ImageTarget.Load(ImageFileName, True)

            ' The dimensions used for the display are 2 times the buffer sizes when
            ' the control is used in a form.  We must adjust a few things.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0#, 1.0#)

            '
            ' Move the form to the top-left corner of the desktop.
            '
            Me.SetDesktopLocation(0, 0)

            ' Writing Instructions in label
            With PatternMatching.Models(1)

                ' Model 1 comes from the designer state, not from code. Drawing its original
                ' position and contours shows where it was defined.
                .Draw(GraphicContext, PatDrawOperationConstants.patDrawOriginalPositionCrossX Or PatDrawOperationConstants.patDrawOriginalPositionCrossY Or PatDrawOperationConstants.patDrawContours)

                InstructionsString = "A " & .SizeX.ToString & " x " & .SizeY.ToString & " model was defined in the source image." & ControlChars.CrLf & _
                                     "It will be found in an image shifted by " & FIND_AUTO_X.ToString & " in X and " & FIND_AUTO_Y.ToString & " in Y." & ControlChars.CrLf & _
                                     "Click <Next> or press <Enter> to continue."

            End With

            lblComment.Text = InstructionsString

        Catch Ex As Exception

            ' In any error events, displaying of the exception information
            System.Windows.Forms.MessageBox.Show(Ex.Message & ControlChars.CrLf & ControlChars.CrLf & _
                                                 "Click <Next> or press <Enter> to end. ", Ex.Source)

            ' Exit dialog
            StepNumber = 0

        End Try

    End Sub


#End Region

#Region "************* Clicking on the Next Button *************"

    ''' <summary>
    ''' Each click advances StepNumber through ExampleHelpers, then runs the matching step. Values 2
    ''' to 6 are steps; any other value closes the form.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

            Case 2

                Dim CpuTime, CenterX, CenterY As Double

                Dim DeltaX, DeltaY As Double
                Dim ResultX, ResultY As Double

                Dim ModelResultsArray() As Double    ' array to hold results
                Dim ModelHeadersArray() As String    ' array to hold headers
                Dim ModelFormatsArray() As Integer  ' array to holds formats
                Dim ModelUnitsArray() As String   ' array to hold units
                Dim ModelNumberOfResults As Integer   ' number of results
                Dim ModelScore As Double

                ' Disabled during the work so that a second click or Enter cannot start the next
                ' step before this one finishes. It is re-enabled at the end of each step.
                cmdNext.Enabled = False

                ' clear the display...
                Display.ClearOverlay()

                ' displaced version of the source image
                ImageProcessing.Translate(FIND_AUTO_X, FIND_AUTO_Y, ImpOverscanModeConstants.impOverscanEnable)

                ' Copy the SourceImage to update the display.
                ImageBuffer.Copy(ImageTarget)

                ' We force the initialization before doing the timing operation.
                PatternMatching.FindModel(1)

                ' Set so we are synchrinized with the host processor before we start the
                ' operation we are going to time.
                Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.appTimerSynchronizationHost

                ' Time the find operation.
                Application.Timer.Reset()
                ' The same model was searched once just before, so this timed call does not
                ' include the one-time initialization of the search.
                PatternMatching.FindModel(1)

                ' Obtain the cpu time (in seconds)
                CpuTime = Application.Timer.Read()

                '
                ' Reuse some of the code of the result module.
                '

                With PatternMatching.Models(1)
                    ' The expected position is the original position plus the constant shift, e.g.
                    ' 100 + 4.5 = 104.5. A result of 104.3 gives an error of 0.2.
                    CenterX = .OriginalPositionX
                    CenterY = .OriginalPositionY
                End With

                With PatternMatching.Results(1)

                    ResultX = .PositionX
                    ResultY = .PositionY

                    ' Calculate the error in shift (as opposed to the obtained shift!)
                    DeltaX = System.Math.Abs(CenterX + FIND_AUTO_X - ResultX)
                    DeltaY = System.Math.Abs(CenterY + FIND_AUTO_Y - ResultY)

                    ModelScore = .Score

                    ' Draw the position crosses.
                    .Draw(GraphicContext, PatDrawOperationConstants.patDrawPositionCrossX Or PatDrawOperationConstants.patDrawPositionCrossY)

                End With

                ModelNumberOfResults = 6
                ' ReDim takes an upper bound, so each array gets ModelNumberOfResults + 1
                ' elements. InitList only reads indexes 0 to ModelNumberOfResults - 1.
                ReDim ModelHeadersArray(ModelNumberOfResults), _
                      ModelResultsArray(ModelNumberOfResults), _
                      ModelFormatsArray(ModelNumberOfResults), _
                      ModelUnitsArray(ModelNumberOfResults)

                ModelHeadersArray(0) = "Position shift X"
                ModelHeadersArray(1) = "Position shift Y"
                ModelHeadersArray(2) = "Position error X"
                ModelHeadersArray(3) = "Position error Y"
                ModelHeadersArray(4) = "Match score"
                ModelHeadersArray(5) = "Time"

                ' The measured shift, to compare with FIND_AUTO_X and FIND_AUTO_Y.
                ModelResultsArray(0) = ResultX - CenterX
                ModelResultsArray(1) = ResultY - CenterY
                ModelResultsArray(2) = DeltaX
                ModelResultsArray(3) = DeltaY
                ModelResultsArray(4) = ModelScore
                ' The timer reads seconds. The list shows milliseconds.
                ModelResultsArray(5) = CpuTime * 1000.0#

                ' Formats are the number of decimals passed to Math.Round in InitList.
                ModelFormatsArray(0) = 2
                ModelFormatsArray(1) = 2
                ModelFormatsArray(2) = 2
                ModelFormatsArray(3) = 2
                ModelFormatsArray(4) = 1
                ModelFormatsArray(5) = 1

                ModelUnitsArray(0) = ""
                ModelUnitsArray(1) = ""
                ModelUnitsArray(2) = ""
                ModelUnitsArray(3) = ""
                ModelUnitsArray(4) = ""
                ModelUnitsArray(5) = " ms"

                InitList(ModelHeadersArray, ModelResultsArray, _
                         ModelFormatsArray, ModelUnitsArray, ModelNumberOfResults)

                lblComment.Text = "The model was found, the statistics have been printed below." & ControlChars.CrLf & _
                                  "Click <Next> or press <Enter> to continue."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3

                Dim Message As String

                cmdNext.Enabled = False

                ' empty the result list
                listResults.Clear()
                Display.ClearOverlay()

                ' restore the pattern image
                ImageBuffer.Copy(ImageSource)
                ' ImageSource is never modified, so copying it resets both the display and
                ' ImageTarget to the unshifted image.
                ImageTarget.Copy(ImageSource)

                ' draw the current model
                With PatternMatching.Models(2)

                    .Draw(GraphicContext, PatDrawOperationConstants.patDrawOriginalPositionCrossX Or PatDrawOperationConstants.patDrawOriginalPositionCrossY Or PatDrawOperationConstants.patDrawContours)

                    Message = "A " & .SizeX.ToString & " x " & .SizeY.ToString & " model was defined in the source image." & ControlChars.CrLf & _
                              "It will be searched in images rotated from " & (-ROTATED_FIND_ROTATION_DELTA_ANGLE).ToString & " degrees to " & ROTATED_FIND_ROTATION_DELTA_ANGLE.ToString & " degrees." & ControlChars.CrLf & _
                              "Click <Next> or press <Enter> to continue."

                End With

                lblComment.Text = Message

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 4

                Dim RotationAngle As Double

                Dim AccumulatorErrorX, AccumulatorErrorY, AccumulatorErrorAngle, AccumulatorCpuTime As Double
                Dim RotatedCenterX, RotatedCenterY As Double
                Dim ResultAngle As Double
                Dim ResultX, ResultY As Double
                Dim ResultCount As Integer
                Dim ModelResultsArray() As Double    ' array to hold results
                Dim ModelHeadersArray() As String    ' array to hold headers
                Dim ModelFormatsArray() As Integer  ' array to holds formats
                Dim ModelUnitsArray() As String   ' array to hold units
                Dim ModelNumberOfResults As Integer   ' number of results

                cmdNext.Enabled = False
                lblComment.Text = "Rotating the image and finding the model in the rotated image..."
                ' Forces the label to repaint now. The loop below runs on the UI thread, which
                ' cannot repaint until the loop ends.
                lblComment.Update()

                Display.ClearOverlay()

                ' We force the initialization before doing the timing operation.
                PatternMatching.FindModel(2)

                ResultCount = 0
                AccumulatorErrorX = 0
                AccumulatorErrorY = 0
                ResultX = 0
                ResultY = 0
                RotatedCenterX = 0
                RotatedCenterY = 0
                RotationAngle = 0
                ResultAngle = 0
                AccumulatorErrorAngle = 0
                AccumulatorCpuTime = 0

                Dim LastDisplaySynchronizationMode As DispSynchronizationModeConstants
                ' Saved so that the automatic update mode used during the loop can be undone at
                ' the end.
                LastDisplaySynchronizationMode = Display.UpdateSynchronizationMode

                ' Set the display into auto mode
                Display.UpdateSynchronizationMode = DispSynchronizationModeConstants.dispSynchronizationModeAutomatic

                ' Loop from ROTATED_FIND_ROTATION_DELTA_ANGLE degrees down to -ROTATED_FIND_ROTATION_DELTA_ANGLE degrees.
                RotationAngle = ROTATED_FIND_ROTATION_DELTA_ANGLE
                ' The angle is a Double decremented by an integer step from an integer start, so
                ' it reaches exactly -10 and the last angle is included.
                Do While RotationAngle >= -ROTATED_FIND_ROTATION_DELTA_ANGLE

                    ' rotated version of the source image
                    ImageProcessing.Rotate(RotationAngle, _
                                           ImpInterpolationModeConstants.impInterpolateBilinear, _
                                           ImpOverscanModeConstants.impOverscanClear, _
                                           268435456.0#, _
                                           268435456.0#, _
                                           268435456.0#, _
                                           268435456.0#)

                    ' Set on every pass, before Reset, so that each measured interval starts in
                    ' sync with the host.
                    Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.appTimerSynchronizationHost

                    ' Time the find operation.
                    Application.Timer.Reset()
                    PatternMatching.FindModel(2)

                    ' Only successful finds add to the accumulated time and errors. A failed
                    ' search adds no time and does not count toward ResultCount.
                    If PatternMatching.Results.Count Then

                        ' Obtain the cpu time (in seconds)
                        AccumulatorCpuTime = AccumulatorCpuTime + Application.Timer.Read()

                        With PatternMatching.Results(1)

                            ' Reading the found position and angle.
                            ResultAngle = .Angle
                            ResultX = .PositionX
                            ResultY = .PositionY

                        End With

                        ' Accumulating the errors in angle.
                        AccumulatorErrorAngle = AccumulatorErrorAngle + CalculateAngleDistance(ResultAngle, RotationAngle)

                        ' Take the rotation into account in the error calculation.
                        RotateModelCenter(RotatedCenterX, RotatedCenterY, RotationAngle)
                        ' The expected position is not the original center but the model center
                        ' rotated about the image center by the same angle.
                        AccumulatorErrorX = AccumulatorErrorX + System.Math.Abs(ResultX - RotatedCenterX)
                        AccumulatorErrorY = AccumulatorErrorY + System.Math.Abs(ResultY - RotatedCenterY)

                        ResultCount = ResultCount + 1

                        Display.ClearOverlay()
                        PatternMatching.Results(1).Draw(GraphicContext, PatDrawOperationConstants.patDrawPositionCrossX Or PatDrawOperationConstants.patDrawPositionCrossY)

                    End If

                    ' Restoring the last step.
                    ImageBuffer.Copy(ImageTarget)

                    ' Next step.
                    RotationAngle -= ROTATED_FIND_ROTATION_ANGLE_STEP

                Loop

                ' Restores the mode saved before the loop.
                Display.UpdateSynchronizationMode = LastDisplaySynchronizationMode

                ModelNumberOfResults = 4
                ReDim ModelHeadersArray(ModelNumberOfResults), _
                      ModelResultsArray(ModelNumberOfResults), _
                      ModelFormatsArray(ModelNumberOfResults), _
                      ModelUnitsArray(ModelNumberOfResults)

                ModelHeadersArray(0) = "Average position error X"
                ModelHeadersArray(1) = "Average position error Y"
                ModelHeadersArray(2) = "Average angle error"
                ModelHeadersArray(3) = "Average search time"

                ' Calculate the average.
                ModelResultsArray(0) = AccumulatorErrorX / ResultCount
                ' If no angle produced a result, ResultCount is 0. These Double divisions then
                ' give NaN instead of raising an exception.
                ModelResultsArray(1) = AccumulatorErrorY / ResultCount
                ModelResultsArray(2) = AccumulatorErrorAngle / ResultCount
                ModelResultsArray(3) = (AccumulatorCpuTime * 1000.0#) / ResultCount

                ModelFormatsArray(0) = 3
                ModelFormatsArray(1) = 3
                ModelFormatsArray(2) = 3
                ModelFormatsArray(3) = 1

                ModelUnitsArray(0) = ""
                ModelUnitsArray(1) = ""
                ModelUnitsArray(2) = ""
                ModelUnitsArray(3) = " ms"

                ' Print the results.
                InitList(ModelHeadersArray, ModelResultsArray, _
                         ModelFormatsArray, ModelUnitsArray, ModelNumberOfResults)

                ' ResultCount can be below 21 when some rotated searches fail.
                lblComment.Text = "The model was found " & ResultCount.ToString & " times." & ControlChars.CrLf & _
                                  "The average statistics have been printed below." & ControlChars.CrLf & _
                                  "Click <Next> or press <Enter> to continue."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 5

                Dim MessageImageFileName As String
                Dim ChildWidth, ChildHeight As Integer

                cmdNext.Enabled = False

                ' Empty the result list
                listResults.Clear()
                ' Cleared before the new images are loaded and shown.
                ImageBuffer.Clear(0.0)
                ' Clear the display
                Display.ClearOverlay()

                lblComment.Text = "Automatically allocating a new model..."
                lblComment.Update()

                MessageImageFileName = Application.ActiveMILImagesPath + EXAMPLE_IMAGE2
                ImageSourceAuto.Load(MessageImageFileName, True)

                MessageImageFileName = Application.ActiveMILImagesPath + EXAMPLE_IMAGE3
                ImageTargetAuto.Load(MessageImageFileName, True)

                ImageBuffer.Copy(ImageSourceAuto)

                ' The dimensions used for the display are 2 times the buffer sizes when
                ' the control is used in a form.  We must adjust a few things.
                ExampleHelpers.AdjustFormFromImage(Me, ImageSourceAuto, "", 1.0#, 1.0#)

                ' Allocating part of the image to be selected for the model definition.
                ChildWidth = ImageSourceAuto.SizeX
                ChildHeight = ImageSourceAuto.SizeY

                ' The children cover the bottom-right quarter of the image, e.g. a 512 x 512 image
                ' gives a 256 x 256 region at offset (256, 256). Source, target and overlay
                ' children use the same region. Positions measured in one therefore line up with
                ' the other two.
                ImageSourceChild.ChildRegion.SizeX = Convert.ToInt32(ChildWidth / 2)
                ImageSourceChild.ChildRegion.SizeY = Convert.ToInt32(ChildHeight / 2)
                ImageSourceChild.ChildRegion.OffsetX = Convert.ToInt32(ChildWidth / 2)
                ImageSourceChild.ChildRegion.OffsetY = Convert.ToInt32(ChildHeight / 2)
                ImageSourceChild.Allocate()

                ImageTargetChild.ChildRegion.SizeX = Convert.ToInt32(ChildWidth / 2)
                ImageTargetChild.ChildRegion.SizeY = Convert.ToInt32(ChildHeight / 2)
                ImageTargetChild.ChildRegion.OffsetX = Convert.ToInt32(ChildWidth / 2)
                ImageTargetChild.ChildRegion.OffsetY = Convert.ToInt32(ChildHeight / 2)
                ImageTargetChild.Allocate()

                ImageOverlayChild.ChildRegion.SizeX = Convert.ToInt32(ChildWidth / 2)
                ImageOverlayChild.ChildRegion.SizeY = Convert.ToInt32(ChildHeight / 2)
                ImageOverlayChild.ChildRegion.OffsetX = Convert.ToInt32(ChildWidth / 2)
                ImageOverlayChild.ChildRegion.OffsetY = Convert.ToInt32(ChildHeight / 2)
                ImageOverlayChild.Allocate()

                ' In ImageSourceChild, let's let MIL automatically decide on the best size and
                ' position for the model when we add the automatic model (step5).
                PatternMatching.Models.AddAutomatic(ImageSourceChild, _
                                                    AUTO_MODEL_WIDTH, AUTO_MODEL_HEIGHT, _
                                                    PatternMatchingValueConstants.M_DEFAULT, _
                                                    PatternMatchingValueConstants.M_DEFAULT, _
                                                    PatModelTypeConstants.patCorrelation, _
                                                    PatModelModeConstants.patSingleROI)

                ' Index 3 relies on models 1 and 2 already existing, so the model just added is
                ' the third.
                PatternMatching.Models(3).PositionAccuracy = PatHighLowConstants.patHigh

                ' Allocating a Graphic Context on the overlay buffer
                GraphicContext.Image = ImageOverlayChild

                ' The graphic context now draws on the overlay child. Model and result coordinates
                ' are relative to the child, so the drawing lands at the matching place on screen.
                With PatternMatching.Models(3)

                    .Draw(GraphicContext, PatDrawOperationConstants.patDrawOriginalPositionCrossX Or PatDrawOperationConstants.patDrawOriginalPositionCrossY Or PatDrawOperationConstants.patDrawContours)

                End With

                lblComment.Text = "A model was automatically defined in the image." & ControlChars.CrLf & _
                                  "Click <Next> or press <Enter> to continue."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 6

                Dim ModelResultsArray() As Double    ' array to hold results
                Dim ModelHeadersArray() As String    ' array to hold headers
                Dim ModelFormatsArray() As Integer  ' array to holds formats
                Dim ModelUnitsArray() As String   ' array to hold units
                Dim ModelNumberOfResults As Integer   ' number of results

                cmdNext.Enabled = False

                ' clear the display...
                Display.ClearOverlay()

                ' Copy the SourceImage to update the display.
                ImageBuffer.Copy(ImageTargetAuto)

                ' Setting the image to search in
                PatternMatching.Image = ImageTargetChild

                ' Find the automatically defined model.
                PatternMatching.FindModel(3)

                With PatternMatching.Results(1)

                    ' Draw the position crosses.
                    .Draw(GraphicContext, PatDrawOperationConstants.patDrawPositionCrossX Or PatDrawOperationConstants.patDrawPositionCrossY)
                End With

                ModelNumberOfResults = 3
                ReDim ModelHeadersArray(ModelNumberOfResults), _
                      ModelResultsArray(ModelNumberOfResults), _
                      ModelFormatsArray(ModelNumberOfResults), _
                      ModelUnitsArray(ModelNumberOfResults)

                ModelHeadersArray(0) = "Position shift X"
                ModelHeadersArray(1) = "Position shift Y"
                ModelHeadersArray(2) = "Match score"

                With PatternMatching.Results(1)
                    ' Both positions are in child coordinates, so the difference is the
                    ' misalignment between the two wafer images.
                    ModelResultsArray(0) = .PositionX - PatternMatching.Models(3).OriginalPositionX
                    ModelResultsArray(1) = .PositionY - PatternMatching.Models(3).OriginalPositionY
                    ModelResultsArray(2) = .Score
                End With

                ModelFormatsArray(0) = 2
                ModelFormatsArray(1) = 2
                ModelFormatsArray(2) = 2

                ModelUnitsArray(0) = ""
                ModelUnitsArray(1) = ""
                ModelUnitsArray(2) = "%"

                InitList(ModelHeadersArray, ModelResultsArray, _
                         ModelFormatsArray, ModelUnitsArray, ModelNumberOfResults)

                lblComment.Text = "A misaligned version of the image was loaded." & ControlChars.CrLf & _
                                  "The model was found and the statistics have been printed below." & ControlChars.CrLf & _
                                  "Click <Next> or press <Enter> to end."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                Me.Close()

        End Select

    End Sub


#End Region


#End Region

#Region " Local helper routines "


    '
    ' Computes the position of the center of a model after
    ' a rotation.
    '
    Private Sub RotateModelCenter(ByRef X As Double, ByRef Y As Double, ByVal Angle As Double)

        ' Computes where the center of model 2 should be after ImageTarget is rotated by Angle
        ' degrees about its own center. X and Y are outputs only; their incoming values are
        ' ignored.
        Dim CosValue As Double ' cos(Angle), value of the Cosinus function for Angle
        Dim ImageWidth As Integer    ' width of the image
        Dim ImageHeight As Integer   ' height of the image
        Dim OriginalX As Double  ' OriginalX position of the model
        Dim OriginalY As Double  ' OriginalY position of the model
        Dim CenterX As Double    ' absolute X position of the center of the rotation
        Dim CenterY As Double    ' absolute Y position of the center of the rotation
        Dim RotationInRad As Double  ' amplitude of the rotation in radian
        Dim SinValue As Double    ' sin(Angle), value of the Sine function for Angle

        ImageWidth = Me.ImageTarget.SizeX
        ImageHeight = Me.ImageTarget.SizeY

        RotationInRad = +Angle * ROTATED_FIND_RAD_PER_DEG

        CosValue = System.Math.Cos(RotationInRad)
        SinValue = System.Math.Sin(RotationInRad)

        OriginalX = Me.PatternMatching.Models(2).OriginalPositionX
        OriginalY = Me.PatternMatching.Models(2).OriginalPositionY

        ' The center lies between pixels when a dimension is even, e.g. a width of 512 gives
        ' 255.5.
        CenterX = (ImageWidth - 1) / 2.0#
        CenterY = (ImageHeight - 1) / 2.0#

        ' The signs of the sine terms set the direction of rotation. They must match the direction
        ' Rotate turns the image, or the reported errors grow with the angle.
        X = (OriginalX - CenterX) * CosValue + (OriginalY - CenterY) * SinValue + CenterX
        Y = (OriginalY - CenterY) * CosValue - (OriginalX - CenterX) * SinValue + CenterY

    End Sub


    '
    ' Computes the difference between 2 angles (in degree)
    ' The result is between [0,180]
    '
    Private Function CalculateAngleDistance(ByVal Angle1 As Double, ByVal Angle2 As Double) As Double

        ' Returns the shortest distance between two angles in degrees, in [0, 180]. For example,
        ' 359 and 1 give 358, which folds to 2.
        Dim Angle As Double

        ' Abs makes the value non-negative, so reducing it only requires subtracting 360.
        Angle = System.Math.Abs(Angle1 - Angle2)

        ' reduce the angle to [0,360]
        Do While Angle >= 360.0#
            Angle = Angle - 360.0#
        Loop

        ' if the angle is in ]180,360[ then the result is the angle to 360
        If Angle > 180 Then
            Angle = 360.0# - Angle
        End If

        CalculateAngleDistance = Angle

    End Function

    '
    ' Init the list with a array of headers, results, formats and units.
    '
    Private Sub InitList(ByVal HeadersArray() As String, _
                         ByVal ResultsArray() As Double, _
                         ByVal FormatsArray() As Integer, _
                         ByVal UnitsArray() As String, _
                         ByVal NumberOfResults As Integer)

        ' Fills one row of listResults, with one column for each result. NumberOfResults must be
        ' at least 1, because index 0 is always read, and no larger than the length of any of the
        ' arrays.
        Dim i As Integer   ' Temporary variables

        listResults.Clear()

        ' Init the column of the list
        For i = 0 To NumberOfResults - 1
            ' A width of -2 autosizes the column to its header. ListView.Clear above also removes
            ' the columns, so they are rebuilt on every call.
            listResults.Columns.Insert(i, HeadersArray(i), -2, HorizontalAlignment.Left)
        Next

        ' Print the results from the model
        listResults.Items.Add(System.Math.Round(ResultsArray(0), FormatsArray(0)).ToString & UnitsArray(0))

        ' Results after the first become subitems of the single row, one for each column.
        For i = 1 To NumberOfResults - 1
            listResults.Items(0).SubItems.Add(System.Math.Round(ResultsArray(i), FormatsArray(i)).ToString & UnitsArray(i))
        Next

        ' Autosize the columns of the listview to fit the Controls and Headers.
        For i = 0 To NumberOfResults - 1
            ' Sizing is applied again now that the row exists.
            listResults.Columns(i).Width = -2
        Next

    End Sub

#End Region

End Class
