Option Strict On
Option Explicit On 

Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

Public Class frmExample

#Region "MImageWarp.vb"
    '-----------------------------------------------------------------------------
    'File: MImageWarp.vb
    '
    'Synopsis: This program shows the different types of image warping using LUT
    '          and the warping color keys option.
    '-----------------------------------------------------------------------------

#Region "Constants"
    Const EXAMPLE_IMAGE As String = "BaboonMono.mim"
    Const FIXED_POINT_PRECISION As Integer = 5
    ''' <summary>
    ''' 2 ^ 5 = 32 LUT units per pixel. CInt is needed because ^ yields a Double under Option
    ''' Strict. Short LUT values therefore cap coordinates at 32767 / 32, just under 1024.
    ''' Convert.ToInt16 throws on anything larger.
    ''' </summary>
    Const FIXED_POINT_PRECISION_BITS As Integer = CInt(2 ^ FIXED_POINT_PRECISION)
    Const PI As Double = 3.14159265358979
    Const INTERPOLATION As ImpInterpolationModeConstants = ImpInterpolationModeConstants.ImpInterpolationModeNearestNeighbor
    Const ROTATION_STEP As Integer = 2
#End Region

#Region "Variable declarations"
    Dim RotateWorkThread As System.Threading.Thread
    Dim Rotating As Boolean = False
    Dim ImageWidth As Integer
    Dim ImageHeight As Integer
    Public StepNumber As Integer = 1
#End Region

#Region "Entry point for this example"
    <System.STAThread()> _
    Public Shared Sub Main()
        '-----------------------------------------------------------------------
        'Description: Perform the following steps:
        '               - Allocate application, system, images
        '               - Apply image
        '               - Warp to square format
        '               - Apply circular warping
        '               - Apply color key to image
        '               - Free application, system, images
        '-----------------------------------------------------------------------
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub
#End Region

#Region "MIL objects allocation and initialization"
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------
        'Description: Allocate all the necessary objects
        '-----------------------------------------------------------------------
        Try
            Dim FullFileName As String
            FullFileName = Application.ActiveMILImagesPath & EXAMPLE_IMAGE

            'Load the source image
            ImageSource.Load(FullFileName, False)
            ImageBuffer.Copy(ImageSource)
            ImageWidth = ImageSource.SizeX
            ImageHeight = ImageSource.SizeY
            'Adjust the forms to the images
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            'Set the form location
            SetDesktopLocation(0, 0)

            'Set the desired lut with for the destination image
            With ImageProcessing.WarpParameters.WarpLUT
                ' Whole-pixel LUT for the quadrilateral step. Later steps switch to 5 fractional
                ' bits.
                .NumberOfFractionalBits = 0
                .DataDepth = 16
                .SizeX = ImageWidth
                .SizeY = ImageHeight
            End With

            'Allocate the destination image
            ImageProcessing.Allocate()

            lblComment.Text = "The image will be warped from an arbitrary quadrilateral to a square." & vbNewLine & _
                              "Click <Next> or press <Enter> to continue."

        Catch excep As System.Exception
            MessageBox.Show(excep.Message & vbNewLine + vbNewLine & "Click <Next> or press <Enter> to end. ", excep.Source)
            StepNumber = 0 'To cause the program to close at the next button click
        End Try

    End Sub
#End Region

#Region "Loop: accept modified interpolation mode and key color and redraw image"
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        '-----------------------------------------------------------------------
        'Description: While the StepNumber variable is different from 0, do the
        '             following:
        '               - Execute the indicated step
        '               - Indicate the actions that will happen in the next step
        '-----------------------------------------------------------------------
        ExampleHelpers.AdjustStepNumber(Me)

        Dim TheRow, TheCol As Integer
        Select Case StepNumber

            Case 2
                cmdNext.Enabled = False

                'On the first image, the warping wanted is just a transformation.
                'Specify the plane transformation by having two parallel verticals edge
                With ImageProcessing.WarpParameters
                    ' Corners 1 to 4 map in order onto the rectangle's corners. Reordering them
                    ' mirrors or twists the result.
                    .Quadrilateral.X1 = 0
                    .Quadrilateral.Y1 = 0
                    .Quadrilateral.X2 = 456
                    .Quadrilateral.Y2 = 62
                    .Quadrilateral.X3 = 333
                    .Quadrilateral.Y3 = 333
                    .Quadrilateral.X4 = 100
                    .Quadrilateral.Y4 = 500
                    .Rectangle.X1 = 0
                    .Rectangle.Y1 = 0
                    .Rectangle.X2 = ImageWidth - 1
                    .Rectangle.Y2 = ImageHeight - 1
                    ' The mapping must exist before GenerateLUT builds the table from it.
                    .MapQuadrilateralToRectangle()
                    .GenerateLUT()
                End With

                'Do the warping
                ImageProcessing.Warp(INTERPOLATION, ImpOverscanModeConstants.ImpOverscanModeColor)

                'Update the comment label
                lblComment.Text = "The image will be warped on two sinusoidal waveforms." & vbNewLine & _
                                  "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3
                cmdNext.Enabled = False

                Dim LutX As Short(,)
                Dim LutY As Short(,)
                ' VB bounds are upper indices, so this holds ImageWidth x ImageHeight elements.
                LutX = New Short(ImageWidth - 1, ImageHeight - 1) {}
                LutY = New Short(ImageWidth - 1, ImageHeight - 1) {}
                'By enabling the fractional data, make the lut smoother (by adding fractions of pixels)
                'Therefore, to keep the same LUT for the remaining of the example, set the numberoffractionalbits
                'in the warp lut object to 5.
                For TheRow = 0 To ImageHeight - 1
                    For TheCol = 0 To ImageWidth - 1
                        'Specify in the x and y LUT the location of the pixel on the destination image
                        LutY(TheCol, TheRow) = Convert.ToInt16(FIXED_POINT_PRECISION_BITS * (TheRow + 20 * System.Math.Sin(0.03 * TheCol)))
                        LutX(TheCol, TheRow) = Convert.ToInt16(FIXED_POINT_PRECISION_BITS * (TheCol + 20 * System.Math.Sin(0.03 * TheRow)))
                    Next
                Next

                'Putting the LUT in the warp object
                With ImageProcessing.WarpParameters.WarpLUT
                    ' Must equal the exponent used to scale the LUT values, or every coordinate is
                    ' read 32 times too large or small.
                    .NumberOfFractionalBits = FIXED_POINT_PRECISION
                    .Put(LutX, LutY)
                End With

                'Clear the destination image
                ImageBuffer.Clear()

                'Do the warping
                ImageProcessing.Warp(INTERPOLATION, ImpOverscanModeConstants.ImpOverscanModeColor)
                'Update the comment label
                lblComment.Text = "The image will be continuously warped on a sphere." & vbNewLine & _
                                  "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()


            Case 4
                cmdNext.Enabled = False

                'Change the SizeX of the source image to be twice as the Buffer image
                ImageSource.Free()
                ' The buffer is freed first and reallocated after, so the new width takes effect.
                ImageSource.SizeX = ImageWidth * 2
                ImageSource.Allocate()

                'Put the image from the baboon twice in the source image. When warping will be
                'done, the image will seem to rotate
                Dim FullFileName As String
                FullFileName = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
                ImageSource.Load(FullFileName, False)

                'Generate the Lut to warp the image
                Dim LutX As Short(,) = New Short(ImageWidth - 1, ImageHeight - 1) {}
                Dim LutY As Short(,) = New Short(ImageWidth - 1, ImageHeight - 1) {}
                GenerateSphericLut(LutX, LutY)
                'Rassign the lut to warp the image
                With ImageProcessing.WarpParameters.WarpLUT
                    .NumberOfFractionalBits = FIXED_POINT_PRECISION
                    .Put(LutX, LutY)
                End With

                'Put the original image in the warping destination image first square of the image
                ImageBuffer.Copy(ImageSource)
                'Put the first image part of the source2d image, since both squares are identical.
                'starting at offset 0,0 (created when allocating) with the same size as in memory.
                With ImageChild
                    ' The child covers the right half of the double-width source, so both halves
                    ' hold the same picture. Any offset from 0 to ImageWidth-1 then sees
                    ' continuous content.
                    .ChildRegion.OffsetX = ImageBuffer.SizeX
                    .Allocate()
                    .Copy(ImageBuffer)
                    ' Freed here because the rotating thread reallocates the child at its own
                    ' offset.
                    .Free()
                End With
                'Blank the destination image
                ImageBuffer.Clear()

                'Set the source for the next warping operation
                ImageProcessing.Source1 = ImageChild

                'The examples rotates the source2d image automatically, we will call a thread
                'So that a warping operation will be done at each loop
                Rotating = True
                RotateWorkThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Me.RotateThreadSub))
                ' The MIL objects are ActiveX controls, which are used from single-threaded
                ' apartments.
                RotateWorkThread.SetApartmentState(System.Threading.ApartmentState.STA)
                RotateWorkThread.Start()

                'Update the comment label
                lblComment.Text = "This is the resulting warped image on a sphere." & vbNewLine & _
                                  "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                'Otherwise, the operation is done and we stop the program
                cmdNext.Enabled = False
                ' RotateWorkThread exists only while Rotating is True.
                If Rotating Then
                    'Before leaving, wait for the thread to work to end
                    lblComment.Text = "Waiting for thread to end..."
                    lblComment.Update()
                    ' Clearing the flag ends the loop after the current warp. Join then waits for
                    ' it, so the form does not close mid-warp.
                    Rotating = False
                    RotateWorkThread.Join()
                End If
                ' Rotating is already False here, so the Closing handler will not Join a second
                ' time.
                Me.Close()
        End Select

    End Sub
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Also covers closing the window directly while the sphere is still rotating.
        If Rotating Then
            'Before leaving, wait for the thread to work to end
            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()
            Rotating = False
            RotateWorkThread.Join()
        End If
    End Sub

#End Region
#End Region

#Region "Helper functions"
    Private Sub GenerateSphericLut(ByVal LutX As Array, ByVal LutY As Array)
        'Generate the lut
        'Adapted from the Warp_LUT_ZOOM.bas from MilImLab
        Dim TheRow, TheCol As Integer

        Dim RopePeriod As Double = 200
        Dim ScaleFactor As Double
        Dim MiddleAngle As Double

        Dim RowScale As Short
        Dim ScaledColIndex As Double

        For TheRow = 0 To ImageHeight - 1
            ' Only destination rows within RopePeriod (200) of the vertical centre fall on the
            ' sphere. The others get the out-of-range fill below.
            ScaleFactor = (TheRow - ImageHeight / 2) / RopePeriod
            If Math.Abs(ScaleFactor) < 1 Then
                ScaleFactor = System.Math.Acos(-ScaleFactor)
                ' A zero angle would make MiddleAngle zero, and the division below uses it.
                If (ScaleFactor = 0.0) Then
                    ScaleFactor = 0.0000001
                End If
                ' Source row as latitude: Acos returns 0..PI, scaled to 0..ImageHeight-1 and
                ' rounded. At the centre row, Acos(0) = PI/2, so with a height of 512 this gives
                ' 256.
                RowScale = Convert.ToInt16(ScaleFactor / 3.1415926 * (ImageHeight - 1) + 0.5)
                ' Radius of the sphere's slice at this row. Rows near the poles have short slices,
                ' so fewer columns map inside.
                MiddleAngle = RopePeriod * System.Math.Sin(ScaleFactor)
                For TheCol = 0 To ImageWidth - 1
                    ScaledColIndex = (TheCol - ImageWidth / 2) / MiddleAngle
                    If Math.Abs(ScaledColIndex) < 1 Then
                        ScaledColIndex = System.Math.Acos(-ScaledColIndex)
                        ' Column as longitude, spanning source columns 0 to ImageWidth/2-1. With a
                        ' width of 512 at the centre column: 0.5 * 255 + 0.5 = 128, times 32 =
                        ' 4096.
                        LutX.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * (ScaledColIndex / 3.1415926 * (ImageWidth / 2 - 1) + 0.5)), TheCol, TheRow)
                        LutY.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * RowScale), TheCol, TheRow)
                    Else
                        ' (ImageWidth, ImageHeight) lies past the source edge, so these pixels
                        ' take the overscan colour.
                        LutX.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * ImageWidth), TheCol, TheRow)
                        LutY.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * ImageHeight), TheCol, TheRow)
                    End If
                Next
            Else
                For TheCol = 0 To ImageWidth - 1
                    LutX.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * ImageWidth), TheCol, TheRow)
                    LutY.SetValue(Convert.ToInt16(FIXED_POINT_PRECISION_BITS * ImageHeight), TheCol, TheRow)
                Next
            End If
        Next
    End Sub

    Private Sub RotateThreadSub()
        '-----------------------------------------------------------------------
        'Description: Move the first image every ROTATION_STEP pixels
        '-----------------------------------------------------------------------
        Dim OffsetX As Integer = 0

        Do While Rotating
            'Rotate the child of two pixels and retouch the warping
            With ImageChild
                ' The offset is set before Allocate so the child starts at the new position.
                .ChildRegion.OffsetX = OffsetX
                .Allocate()
            End With

            ImageProcessing.Source1 = ImageChild
            ImageProcessing.Warp(INTERPOLATION, ImpOverscanModeConstants.ImpOverscanModeColor)

            OffsetX += ROTATION_STEP
            ' The wrap keeps the child's region inside the double-width source.
            If OffsetX > ImageWidth - 1 Then
                OffsetX = 0
            End If
            ' Freeing each pass lets the next offset be applied on reallocation.
            ImageChild.Free()
        Loop
    End Sub
#End Region

End Class
