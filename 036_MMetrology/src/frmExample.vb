' Runs a step-by-step Windows Forms walkthrough of the ActiveMIL Metrology control, where each
' Next click runs one stage chosen by the public StepNumber field after
' ExampleHelpers.AdjustStepNumber has been called. The load handler loads a simple image, and
' steps 2 to 4 calculate MetrologySimple once, then draw its regions, features and single
' tolerance from the stored results. Step 5 loads a second image under a calibration name, and
' steps 6 to 8 repeat the same sequence with MetrologyComplete. Step 9 searches for one model
' occurrence with ModelFinder, and steps 10 to 12 anchor the metrology global frame to that
' occurrence and recalculate before reading results again. Results go both to the display overlay
' through the shared GraphicContext, whose foreground color is set just before each draw, and to
' rows in listResults. Order matters: results are read only after an earlier step's Calculate
' call, and frame positioning relies on the ModelFinder result from step 9.
Option Strict On
Option Explicit On 

Imports System.IO
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.Metrology
Imports Matrox.ActiveMIL.ModelFinder

'****************************************************************************
' Synopsis:  This program shows the different steps used to measure
'            geometric features and validate tolerance relationships between
'            features using the Metrology control.
'****************************************************************************

Public Class frmExample

    ''''''''''''''''''''
    '' Global variables
    ''''''''''''''''''''

    '' IMAGE FILE SOURCE FOR THE EXAMPLE PROGRAM
    Private Const SIMPLE_IMAGE_FILE_SOURCE As String = "SingleModel.mim"
    ''' <summary>
    ''' Both file names are appended directly to Application1.ActiveMILImagesPath when loaded. The
    ''' simple image is used by MetrologySimple in steps 2 to 4, and the second image by
    ''' MetrologyComplete and ModelFinder from step 5 on.
    ''' </summary>
    Private Const COMPLETE_IMAGE_FILE_SOURCE As String = "Hook.tif"

    '' Init global variables
    Public StepNumber As Integer = 1

#Region " Main Entry Point "
    Public Shared Sub Main()
        ' Runs the message loop on the project's default frmExample instance, so the form's Load
        ' and Click handlers are what drive the whole example.
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub
#End Region

#Region "Form events"

    Private Sub MMetrology_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception while loading the first image or sizing the form is caught here. The
        ' example then shows only the error, and StepNumber is left at 0 to end it on the next
        ' click.
        Try
            ''''''''''''''''''''''''''''''''''''''
            '' Initialize MIL and the example
            ''''''''''''''''''''''''''''''''''''''

            '' Set window to be visible
            SetDesktopLocation(0, 0)

            '' Clear results list
            listResults.Items.Clear()

            ''''''''''''''
            '' Begin Demo
            ''''''''''''''
            '' Load PIC file
            ImageBuffer.Load(Me.Application1.ActiveMILImagesPath & SIMPLE_IMAGE_FILE_SOURCE, True)

            '' Adjust form according to image dimension
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            '' Display an instruction message
            lblComment.Text = "This program will measure geometric features and validate tolerance relationships between features using the Metrology control." & vbNewLine & "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            ' The exception's Source is used as the message box caption, and the text tells the
            ' user the next click ends the program instead of continuing.
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Click <Next> or press <Enter> to end. ", ex.Source)
            StepNumber = 0
        End Try
    End Sub

    ''' <summary>
    ''' Every step disables cmdNext before doing its work and re-enables and refocuses it
    ''' afterwards. This keeps the button from firing again mid-step and lets Enter trigger the next
    ''' step, as the label texts promise.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        '' ---> Adjust label texts according to step number
        ''      & Perform part of the demo according to step number
        ExampleHelpers.AdjustStepNumber(Me)
        ' StepNumber is read only after the helper call above, so the case that runs is chosen by
        ' the value the helper leaves. Any value not listed, including the 0 and -1 used for
        ' errors, reaches Case Else and closes the form.
        Select Case StepNumber
            Case 2
                ''' Calculate metrology control
                cmdNext.Enabled = False
                ' This is the only Calculate call for MetrologySimple. Steps 3 and 4 read Results
                ' without recalculating, so they depend on this step having run first.
                Me.MetrologySimple.Calculate()
                Me.GraphicContext.ForegroundColor = Drawing.Color.Blue
                ' metDrawRegions draws the search regions rather than the fitted geometry, in
                ' blue, on top of whatever the overlay already holds.
                Me.MetrologySimple.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawRegions)

                lblComment.Text = "Here's a drawing of the regions used to calculate measured features:" & vbNewLine & _
                    "- two measured circles" & vbNewLine & _
                    "- one measured segment" & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3
                '' Draw the calculated features with GC
                cmdNext.Enabled = False
                listResults.Items.Clear()
                ' The overlay is cleared so that the blue regions from step 2 do not remain under
                ' the magenta features drawn next.
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)

                Me.GraphicContext.ForegroundColor = Drawing.Color.Magenta
                Me.MetrologySimple.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawFeatures)

                '' Get calculated features values
                Dim Circle1Radius As Double = Me.MetrologySimple.Results.Features.Item(1).Circles.Item(1).Radius
                ' Feature collections are indexed from 1. Only features 1, 2, 5 and 6 are read,
                ' and each is assumed to hold at least one circle or segment at index 1.
                Dim Circle2Radius As Double = Me.MetrologySimple.Results.Features.Item(2).Circles.Item(1).Radius
                Dim MeasuredSegmentLength As Double = Me.MetrologySimple.Results.Features.Item(5).Segments.Item(1).Length
                Dim ConstructedSegmentLength As Double = Me.MetrologySimple.Results.Features.Item(6).Segments.Item(1).Length

                '' ---> Display calculated feature values
                ''      (it is assumed only 1 circle or segment per measured circle or segment feature)
                listResults.Items.Add("First Measured Circle:")
                ' Rows are addressed by fixed indexes 0 to 3, which only works because listResults
                ' was cleared above and items are added in this exact order.
                listResults.Items.Item(0).SubItems.Add("Radius")
                ' Math.Round uses banker's rounding by default, and Str puts a leading space
                ' before non-negative numbers. For example, a radius of 2.125 becomes 2.12 and is
                ' shown as " 2.12".
                listResults.Items.Item(0).SubItems.Add(Str(Math.Round(Circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items.Item(1).SubItems.Add("Radius")
                listResults.Items.Item(1).SubItems.Add(Str(Math.Round(Circle2Radius, 2)))

                listResults.Items.Add("Measured Segment:")
                listResults.Items.Item(2).SubItems.Add("Length")
                listResults.Items.Item(2).SubItems.Add(Str(Math.Round(MeasuredSegmentLength, 2)))

                listResults.Items.Add("Constructed Segment:")
                listResults.Items.Item(3).SubItems.Add("Length")
                listResults.Items.Item(3).SubItems.Add(Str(Math.Round(ConstructedSegmentLength, 2)))


                lblComment.Text = "Here's a drawing of the calculated features." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 4
                '' Draw tolerances
                '' ---> Get tolerance status and value
                cmdNext.Enabled = False
                listResults.Items.Clear()
                ' Only tolerance 1 is read. The row labels below present it as a perpendicularity
                ' tolerance, and both its status and its value come from the results of the step-2
                ' calculation.
                Dim ToleranceStatus As MetToleranceStatusConstants = Me.MetrologySimple.Results.Tolerances.Item(1).ToleranceStatus
                Dim ToleranceValue As Double = Me.MetrologySimple.Results.Tolerances.Item(1).Value

                ' Set up string which will specify tolerance status
                Dim strTolerance As String
                ' Any status other than in-tolerance, whatever the specific constant, is drawn in
                ' red and reported as Failed.
                If ToleranceStatus = MetToleranceStatusConstants.metToleranceStatusInTolerance Then
                    Me.GraphicContext.ForegroundColor = Drawing.Color.Lime
                    strTolerance = "Passed"
                Else
                    Me.GraphicContext.ForegroundColor = Drawing.Color.Red
                    strTolerance = "Failed"
                End If

                ' Display the calculated tolerance value and status in the list
                listResults.Items.Add("Perpendicularity Tolerance:")
                listResults.Items.Item(0).SubItems.Add("Status")
                listResults.Items.Item(0).SubItems.Add(strTolerance)


                ' Status and value go on two separate rows under the same label, at fixed indexes
                ' 0 and 1 of the list cleared above.
                listResults.Items.Add("Perpendicularity Tolerance:")
                listResults.Items.Item(1).SubItems.Add("Value")
                listResults.Items.Item(1).SubItems.Add(Str(Math.Round(ToleranceValue, 2)))

                '' Draw the Perpendicularity // tolerance
                lblComment.Text = "The tolerances have been drawn on the overlay." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                ' The overlay is not cleared in this step, so the tolerance is drawn in the pass
                ' or fail color on top of the magenta features from step 3.
                Me.MetrologySimple.Results.Tolerances.Item(1).Draw(Me.GraphicContext, MetToleranceDrawingOperationConstants.metDrawAll)

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 5
                '' Change image, adapt form
                '' ---> Enable UI & label texts according to step number
                ''      & Perform part of the demo according to step number
                cmdNext.Enabled = False
                listResults.Items.Clear()
                ' The overlay and results list are cleared before the image changes, so that
                ' drawings from the simple image do not stay over the new one.
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)

                '' Load PIC file
                ImageBuffer.Load(Me.Application1.ActiveMILImagesPath & COMPLETE_IMAGE_FILE_SOURCE, True)

                '' Adjust form according to image dimension
                ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)
                ' The calibration name is assigned after the new image is loaded and the form
                ' resized. The same name is given to the model in step 9, so both the image and
                ' the model refer to one calibration.
                ImageBuffer.CalibrationName = "Calibration"

                lblComment.Text = "This part of the program will measure geometric features " & _
                    "and validate tolerance relationships between features on a more complex image using the Metrology, ModelFinder and Calibration Controls." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 6
                ''' Calculate metrology control
                cmdNext.Enabled = False
                ' This first calculation of MetrologyComplete runs with the global frame as
                ' configured elsewhere. Step 10 calculates again after the frame has been moved to
                ' the found model.
                Me.MetrologyComplete.Calculate()
                Me.GraphicContext.ForegroundColor = Drawing.Color.Blue
                ' The blue regions show where edges are searched before any positioning from
                ' ModelFinder is applied.
                Me.MetrologyComplete.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawRegions)

                lblComment.Text = "Here's a drawing of the regions used to calculate measured features:" & vbNewLine & _
                    "- two measured circle and segment features" & vbNewLine & _
                    "- one measured point feature" & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 7
                '' Draw the calculated features with GC
                cmdNext.Enabled = False
                listResults.Items.Clear()
                ' The overlay is cleared so that the regions from step 6 are replaced by the
                ' magenta features drawn next.
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)


                Me.GraphicContext.ForegroundColor = Drawing.Color.Magenta
                Me.MetrologyComplete.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawFeatures)

                '' Get calculated features values
                Dim Circle1Radius As Double = Me.MetrologyComplete.Results.Features.Item(1).Circles.Item(1).Radius
                ' Features 1 to 4 are read as one circle or one segment each. Feature 5 must hold
                ' at least two points, because items 1 and 2 are both read below.
                Dim Circle2Radius As Double = Me.MetrologyComplete.Results.Features.Item(2).Circles.Item(1).Radius
                Dim Segment1Length As Double = Me.MetrologyComplete.Results.Features.Item(3).Segments.Item(1).Length
                Dim Segment2Length As Double = Me.MetrologyComplete.Results.Features.Item(4).Segments.Item(1).Length
                ' Point coordinates are read separately for X and Y and later joined as "x, y"
                ' after each one is rounded to two decimals.
                Dim Point1X As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(1).X
                Dim Point1Y As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(1).Y
                Dim Point2X As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(2).X
                Dim Point2Y As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(2).Y

                '' ---> Display calculated feature values
                ''      (it is assumed only 1 circle or segment per measured circle or segment feature)
                listResults.Items.Add("First Measured Circle:")
                listResults.Items.Item(0).SubItems.Add("Radius")
                listResults.Items.Item(0).SubItems.Add(Str(Math.Round(Circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items.Item(1).SubItems.Add("Radius")
                listResults.Items.Item(1).SubItems.Add(Str(Math.Round(Circle2Radius, 2)))

                listResults.Items.Add("First Measured Segment:")
                listResults.Items.Item(2).SubItems.Add("Length")
                listResults.Items.Item(2).SubItems.Add(Str(Math.Round(Segment1Length, 2)))

                listResults.Items.Add("Second Measured Segment:")
                listResults.Items.Item(3).SubItems.Add("Length")
                listResults.Items.Item(3).SubItems.Add(Str(Math.Round(Segment2Length, 2)))

                listResults.Items.Add("First Measured Point:")
                listResults.Items.Item(4).SubItems.Add("Position")
                ' The position cell is built from two Str results, so each coordinate can carry
                ' its own leading space, for example " 10.5,  20.25".
                listResults.Items.Item(4).SubItems.Add(Str(Math.Round(Point1X, 2)) & ", " & Str(Math.Round(Point1Y, 2)))

                listResults.Items.Add("Second Measured Point:")
                listResults.Items.Item(5).SubItems.Add("Position")
                listResults.Items.Item(5).SubItems.Add(Str(Math.Round(Point2X, 2)) & ", " & Str(Math.Round(Point2Y, 2)))

                lblComment.Text = "Here's a drawing of the calculated features." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 8

                ' The list is cleared but the overlay is not, so each tolerance is drawn over the
                ' step-7 features.
                cmdNext.Enabled = False
                listResults.Items.Clear()
                '' Draw tolerances
                '' ---> Get tolerance status and value
                Dim i As Integer
                ' The loop runs from 1 to the result count. If there are no tolerance results it
                ' does nothing, leaving the list empty, while the label below still says
                ' tolerances were drawn.
                For i = 1 To Me.MetrologyComplete.Results.Tolerances.Count

                    ' The label comes from the tolerance definition in
                    ' MetrologyComplete.Tolerances, while status and value come from
                    ' Results.Tolerances, so the two collections must line up by index.
                    Dim Temp As String = Me.MetrologyComplete.Tolerances.Item(i).ToleranceType.ToString
                    ' The first three characters of the enum constant's name are dropped to get a
                    ' readable label. For example, a name such as metPerpendicularity becomes
                    ' "Perpendicularity Tolerance:" after the suffix is added.
                    Temp = Temp.Remove(0, 3)
                    Temp = Temp & " Tolerance:"

                    Dim ToleranceStatus As MetToleranceStatusConstants = Me.MetrologyComplete.Results.Tolerances.Item(i).ToleranceStatus
                    Dim ToleranceValue As Double = Me.MetrologyComplete.Results.Tolerances.Item(i).Value
                    '' ---> Set tolerance color according to status

                    ' Set up string which will specify tolerance status
                    Dim strTolerance As String
                    If ToleranceStatus = MetToleranceStatusConstants.metToleranceStatusInTolerance Then
                        ' The color is set for each tolerance, and each tolerance is drawn in
                        ' that color right after it is chosen.
                        Me.GraphicContext.ForegroundColor = Drawing.Color.Lime
                        strTolerance = "Passed"
                    Else
                        Me.GraphicContext.ForegroundColor = Drawing.Color.Red
                        strTolerance = "Failed"
                    End If
                    ' Drawing happens inside the loop right after the color is chosen, because
                    ' GraphicContext.ForegroundColor is shared and is overwritten by the next
                    ' tolerance's status.
                    Me.MetrologyComplete.Results.Tolerances.Item(i).Draw(Me.GraphicContext, MetToleranceDrawingOperationConstants.metDrawAll)


                    ' Display the calculated tolerance value and status in the list
                    Dim lvItem As System.Windows.Forms.ListViewItem
                    ' Each tolerance adds two rows, so row indexes are taken from the returned
                    ' item instead of being fixed. For example, tolerance i = 3 fills rows 4 and
                    ' 5.
                    lvItem = listResults.Items.Add(Temp)
                    listResults.Items.Item(lvItem.Index).SubItems.Add("Status")
                    listResults.Items.Item(lvItem.Index).SubItems.Add(strTolerance)

                    lvItem = listResults.Items.Add(Temp)
                    listResults.Items.Item(lvItem.Index).SubItems.Add("Value")
                    listResults.Items.Item(lvItem.Index).SubItems.Add(Str(Math.Round(ToleranceValue, 2)))

                Next

                lblComment.Text = "The tolerances have been drawn on the overlay." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 9
                '' Search for model
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)

                ' The model uses the same calibration name as the image buffer from step 5, so the
                ' search and the later metrology positioning share one coordinate system.
                Me.ModelFinder.Models.Item(1).CalibrationName = "Calibration"

                ' Preprocess is called before Find, which uses the prepared model. The If below
                ' accepts only exactly one occurrence, so two or more also take the not-found
                ' branch.
                Me.ModelFinder.Preprocess()
                Me.ModelFinder.Find()

                ' Draw results
                If Me.ModelFinder.Results.Count = 1 Then
                    Me.GraphicContext.ForegroundColor = Drawing.Color.Lime
                    ' Only the position of the occurrence is drawn, in lime, on an overlay cleared
                    ' just above.
                    Me.ModelFinder.Results.Draw(Me.GraphicContext, ModDrawResultsOperationConstants.modDrawResultsPosition)

                    lblComment.Text = "An image model has been defined and found using the ModelFinder control." & vbNewLine & _
                        "Click <Next> or press <Enter> to continue."
                Else
                    ' Model not found
                    StepNumber = -1
                    ' StepNumber is set to -1 so the walkthrough does not reach step 10, which
                    ' reads occurrence 1 from ModelFinder. The label tells the user the next click
                    ' ends the example.
                    lblComment.Text = "An image model has been defined but no occurrencewas found using the ModelFinder control." & vbNewLine & _
                        "Click <Next> or press <Enter> to end."
                End If

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 10
                '' Calculate metrology
                cmdNext.Enabled = False
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)
                ' The global frame of the metrology features is moved to occurrence 1 of the
                ' step-9 search. Every feature region is placed relative to this frame, so the
                ' search must have found exactly one occurrence first.
                Me.MetrologyComplete.Features.GlobalFrame.Position.PositionFromResult(Me.ModelFinder, 1, MetPositionFromResultOptionConstants.metPositionFromResultObject)
                ' A new calculation is needed because the step-6 results were computed before the
                ' frame moved. Steps 11 and 12 read only these new results.
                Me.MetrologyComplete.Calculate()
                Me.GraphicContext.ForegroundColor = Drawing.Color.Blue
                Me.MetrologyComplete.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawRegions)

                lblComment.Text = "Here's a drawing of the regions used to calculate measured features:" & vbNewLine & _
                    "- two measured circle and segment features" & vbNewLine & _
                    "- one measured point feature" & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 11
                '' Draw the calculated features with GC
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)


                Me.GraphicContext.ForegroundColor = Drawing.Color.Magenta
                ' The same feature indexes as in step 7 are read, but the values now come from the
                ' calculation made after positioning by the model.
                Me.MetrologyComplete.Results.Draw(Me.GraphicContext, MetDrawingOperationConstants.metDrawFeatures)

                '' Get calculated features values
                Dim Circle1Radius As Double = Me.MetrologyComplete.Results.Features.Item(1).Circles.Item(1).Radius
                Dim Circle2Radius As Double = Me.MetrologyComplete.Results.Features.Item(2).Circles.Item(1).Radius
                Dim Segment1Length As Double = Me.MetrologyComplete.Results.Features.Item(3).Segments.Item(1).Length
                Dim Segment2Length As Double = Me.MetrologyComplete.Results.Features.Item(4).Segments.Item(1).Length
                Dim Point1X As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(1).X
                Dim Point1Y As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(1).Y
                Dim Point2X As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(2).X
                Dim Point2Y As Double = Me.MetrologyComplete.Results.Features.Item(5).Points.Item(2).Y

                '' ---> Display calculated feature values
                ''      (it is assumed only 1 circle or segment per measured circle or segment feature)
                listResults.Items.Add("First Measured Circle:")
                ' The list was cleared above, so the fixed indexes 0 to 5 match the order in which
                ' the six rows are added.
                listResults.Items.Item(0).SubItems.Add("Radius")
                listResults.Items.Item(0).SubItems.Add(Str(Math.Round(Circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items.Item(1).SubItems.Add("Radius")
                listResults.Items.Item(1).SubItems.Add(Str(Math.Round(Circle2Radius, 2)))

                listResults.Items.Add("First Measured Segment:")
                listResults.Items.Item(2).SubItems.Add("Length")
                listResults.Items.Item(2).SubItems.Add(Str(Math.Round(Segment1Length, 2)))

                listResults.Items.Add("Second Measured Segment:")
                listResults.Items.Item(3).SubItems.Add("Length")
                listResults.Items.Item(3).SubItems.Add(Str(Math.Round(Segment2Length, 2)))

                listResults.Items.Add("First Measured Point:")
                listResults.Items.Item(4).SubItems.Add("Position")
                listResults.Items.Item(4).SubItems.Add(Str(Math.Round(Point1X, 2)) & ", " & Str(Math.Round(Point1Y, 2)))

                listResults.Items.Add("Second Measured Point:")
                listResults.Items.Item(5).SubItems.Add("Position")
                listResults.Items.Item(5).SubItems.Add(Str(Math.Round(Point2X, 2)) & ", " & Str(Math.Round(Point2Y, 2)))

                lblComment.Text = "Here's a drawing of the calculated features." & vbNewLine & _
                    "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 12

                cmdNext.Enabled = False
                listResults.Items.Clear()
                '' Draw tolerances
                '' ---> Get tolerance status and value
                Dim i As Integer
                ' Same loop as step 8: index i must match in both Results.Tolerances and
                ' Tolerances, and each tolerance is drawn in its own status color.
                For i = 1 To Me.MetrologyComplete.Results.Tolerances.Count

                    ' The label text uses the same three-character trim and suffix as step 8, for
                    ' example "Perpendicularity Tolerance:" from metPerpendicularity.
                    Dim Temp As String = Me.MetrologyComplete.Tolerances.Item(i).ToleranceType.ToString
                    Temp = Temp.Remove(0, 3)
                    Temp = Temp & " Tolerance:"

                    Dim ToleranceStatus As MetToleranceStatusConstants = Me.MetrologyComplete.Results.Tolerances.Item(i).ToleranceStatus
                    Dim ToleranceValue As Double = Me.MetrologyComplete.Results.Tolerances.Item(i).Value
                    '' ---> Set tolerance color according to status

                    ' Set up string which will specify tolerance status
                    Dim strTolerance As String
                    If ToleranceStatus = MetToleranceStatusConstants.metToleranceStatusInTolerance Then
                        Me.GraphicContext.ForegroundColor = Drawing.Color.Lime
                        strTolerance = "Passed"
                    Else
                        Me.GraphicContext.ForegroundColor = Drawing.Color.Red
                        strTolerance = "Failed"
                    End If
                    ' Each tolerance is drawn over the step-11 features in lime when in tolerance
                    ' and red otherwise, since this step does not clear the overlay.
                    Me.MetrologyComplete.Results.Tolerances.Item(i).Draw(Me.GraphicContext, MetToleranceDrawingOperationConstants.metDrawAll)


                    ' Display the calculated tolerance value and status in the list
                    Dim lvItem As System.Windows.Forms.ListViewItem
                    ' Rows are indexed from the returned item, so tolerance i takes rows 2(i−1)
                    ' and 2(i−1)+1 whatever the tolerance count.
                    lvItem = listResults.Items.Add(Temp)
                    listResults.Items.Item(lvItem.Index).SubItems.Add("Status")
                    listResults.Items.Item(lvItem.Index).SubItems.Add(strTolerance)

                    lvItem = listResults.Items.Add(Temp)
                    listResults.Items.Item(lvItem.Index).SubItems.Add("Value")
                    listResults.Items.Item(lvItem.Index).SubItems.Add(Str(Math.Round(ToleranceValue, 2)))

                Next

                lblComment.Text = "The tolerances have been drawn on the overlay." & vbNewLine & _
                    "Click <Next> or press <Enter> to Continue."

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 13
                '' End the example
                cmdNext.Enabled = False
                listResults.Items.Clear()
                ' The last drawings and rows are removed, leaving only the image before the final
                ' click reaches Case Else.
                Me.Display.ClearOverlay(DispClearOverlayConstants.M_OVERLAY_CLEAR)

                lblComment.Text = "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            ' This is reached after step 13, after the load-failure value 0, after the -1 set when
            ' no model is found, and for any other value the helper leaves.
            Case Else
                '' Program end
                Me.Close()
        End Select
    End Sub


#End Region


End Class
