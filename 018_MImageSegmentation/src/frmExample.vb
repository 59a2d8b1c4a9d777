Public Class frmExample

#Region "Variables and defines"

    ' Example image to segment.
    Private Const EXAMPLE_IMAGE As String = "Pills.mim"

    ' Segmentation values.
    Private Const WATERSHED_MINIMAL_GRADIENT_VARIATION As Integer = 45
    ''' <summary>
    ''' Used by the step 3 watershed on the distance image. Step 2 uses the gradient value instead.
    ''' </summary>
    Private Const WATERSHED_MINIMAL_DISTANCE_VARIATION As Integer = 2

    ' Segmentation image values.
    Private Const M_PIXEL_FETCH_POSITION_X As Integer = 2
    Private Const M_PIXEL_FETCH_POSITION_Y As Integer = 2

    ''' <summary>
    ''' ExampleHelpers.AdjustStepNumber reads and changes this value. A value of 0 after a failed
    ''' load sends the next click to Case Else.
    ''' </summary>
    Public StepNumber As Integer = 1

#End Region

    ' Main function
    ' --------------
    <STAThread()> _
    Public Shared Sub Main()
        ' Run the form.
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Draw the image in the display.
            Dim FullImagePath As String = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            ImageBuffer.Load(FullImagePath, True)
            ' ImageWatershed holds the same image as ImageBuffer, so it has matching size for the
            ' pixel read in step 2 and the distance output in step 3.
            ImageWatershed.Load(FullImagePath, True)

            ' Adjust the form so that the image fits in the display.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

            ' Set the form position.
            ' ----------------------
            Me.SetDesktopLocation(0, 0)

            ' Explain how the image will be processed and wait for the 'Enter' key.
            lblComment.Text = "An edge detection followed by a watershed will be used to remove the background." & vbNewLine & "Click <Next> or press <Enter> to continue."
        Catch Exc As Exception
            ' Show the error.
            MessageBox.Show(Exc.Message & vbNewLine & vbNewLine & "Click <Next> or press <Enter> to end. ", Exc.Source)

            ' Exit if an error occured.
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        ' Adjust the step number depending if <escape> was pressed.
        ExampleHelpers.AdjustStepNumber(Me)

        ' Perform the step's configuration, comments and processing.
        Select Case StepNumber
            Case 2
                ' Step's configuration, comments and processing.
                ' ----------------------------------------------
                ' Disable the next button until the end of the step.
                cmdNext.Enabled = False

                ' Perform an edge detection.
                ImageProcessing.EdgeDetect(False, False)

                ' Segment using a watershed transformation.
                ImageProcessing.Watershed(WATERSHED_MINIMAL_GRADIENT_VARIATION, CType(2, Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants), False, False, False)

                ' Binarize the result.
                Dim ImageWatershedValue As Object = Nothing
                Dim ImageWatershedPixelValue(1) As Integer
                ImageWatershedValue = ImageWatershedPixelValue
                ' The one-pixel value at (2,2) of ImageWatershed goes through an Object so the
                ' control can fill it. It is then cast back to an Integer array.
                ImageWatershed.Get(ImageWatershedValue, CType(262144, Matrox.ActiveMIL.ImFormatConstants), Matrox.ActiveMIL.ImBandConstants.M_ALL_BANDS, M_PIXEL_FETCH_POSITION_X, M_PIXEL_FETCH_POSITION_Y, 1, 1)
                ImageWatershedPixelValue = CType(ImageWatershedValue, Integer())
                ' The value read at (2,2) becomes the clip threshold, so the region covering that
                ' pixel decides which pixels become 0.
                ImageProcessing.Clip(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impEqualTo, ImageWatershedPixelValue(0), 0, 0, 0)
                ' The first clip keeps the destination it already had. Only the second clip writes
                ' into ImageBuffer, which step 3 reads as its source.
                ImageProcessing.Destination1 = ImageBuffer
                ImageProcessing.Clip(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impNotEqualTo, 0, 0, 255, 0)

                ' Indicate the next step's comments to display.
                lblComment.Text = "A distance transformation followed by a watershed will be used" & vbNewLine & "to separate the touching pills." & vbNewLine & "Click <Next> or press <Enter> to continue."

                ' Enable the next button at the end of the step.
                cmdNext.Enabled = True
                ' The button was disabled during processing, so focus is given back to it here.
                cmdNext.Focus()
            Case 3
                ' Step's configuration, comments and processing.
                ' ----------------------------------------------
                ' Disable the next button until the end of the step.
                cmdNext.Enabled = False

                ' Perform a distance transformation.
                ImageProcessing.Source1 = ImageBuffer
                ImageProcessing.Destination1 = ImageWatershed
                ImageProcessing.Distance(Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants.impChamfer34)

                ' Segment using a watershed transformation.
                ImageProcessing.Source1 = ImageWatershed
                ImageProcessing.Watershed(WATERSHED_MINIMAL_DISTANCE_VARIATION, Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants.impWatershed, True, True, True)

                ' Remove background.
                ImageProcessing.Destination1 = ImageBuffer
                ImageProcessing.Source2 = ImageBuffer
                ' Source1 is still ImageWatershed, so the watershed result is ANDed with the
                ' binarized ImageBuffer. The result overwrites ImageBuffer.
                ImageProcessing.[And]()

                lblComment.Text = "Here are the segmented pills." & vbNewLine & "Click <Next> or press <Enter> to end."

                ' Enable the next button at the end of the step.
                cmdNext.Enabled = True
                cmdNext.Focus()
            Case Else
                ' Unknown StepNumber.
                ' -------------------
                ' Exit the example.
                Me.Close()
        End Select
    End Sub
End Class
