Imports Matrox.ActiveMIL.ImageProcessing

Public Class frmExample
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Const EXAMPLE_IMAGE As String = "Polar.mim"
    Const DEFAULT_DISPLAY_WIDTH As Integer = 480
    Const DELTA_RADIUS As Integer = 25
    Const START_ANGLE As Integer = 210
    Const END_ANGLE As Integer = 330
    Const POINT1_X As Integer = 147
    Const POINT1_Y As Integer = 359
    Const POINT2_X As Integer = 246
    Const POINT2_Y As Integer = 404
    Const POINT3_X As Integer = 354
    Const POINT3_Y As Integer = 368

    Public StepNumber As Integer = 1

    Private Sub MImagePolar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ExampleFilename As String = (Application.ActiveMILImagesPath & EXAMPLE_IMAGE)
            ' MLoadImage loads a buffer/image with the data and, if needed, color format
            ' from the file.  It also allocates the proper size and type of buffer/image.
            ImageBuffer.Load(ExampleFilename, True)

            ' Adjust the form and the location and the size of the display control all at once 
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            Me.SetDesktopLocation(0, 0)

            lblComment.Text = "A string will be unrolled using a polar to rectangular transformation." + vbCrLf + _
                              "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            ' StepNumber 0 makes the next click fall through to Case Else and close the form, so a
            ' failed load never runs the transform.
            MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "Click <Next> or press <Enter> to end. ", ex.Source)
            '  Disable clicking since the form is being destroyed
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim CenterX As Double, CenterY As Double, Radius As Double, PolarSizeX As Double, PolarSizeY As Double

        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

            Case 2
                ' Disabled while the transform runs; Enter also clicks it through AcceptButton.
                cmdNext.Enabled = False

                ' Generates center and radius of circle from three points.
                GenerateCircle(POINT1_X, POINT1_Y, POINT2_X, POINT2_Y, POINT3_X, POINT3_Y, CenterX, CenterY, Radius)

                ' Configure the Polar parameters
                With ImageProcessing.PolarParameters
                    .CenterX = CenterX
                    .CenterY = CenterY
                    ' Start is the outer edge and end the inner, so the unrolled band is 2 *
                    ' DELTA_RADIUS = 50 pixels deep across the circle.
                    .StartRadius = Radius + DELTA_RADIUS
                    .EndRadius = Radius - DELTA_RADIUS
                    .StartAngle = START_ANGLE
                    .EndAngle = END_ANGLE

                    ' Calculate the resulting size
                    .CalculatePolarSize(PolarSizeX, PolarSizeY)
                End With

                'Resize the Result buffer to the right value.
                With ChildImage.ChildRegion
                    ' Centers the strip horizontally, e.g. a 512-wide image and a 300-wide strip
                    ' give offset 256 - 150 = 106.
                    .OffsetX = ImageBuffer.SizeX / 2 - PolarSizeX / 2
                    .OffsetY = 20
                    .SizeX = PolarSizeX
                    .SizeY = PolarSizeY
                End With
                ' The region must be set before Allocate, which sizes the child to it.
                ChildImage.Allocate()

                ' Polar to rectangular, M_DEFAULT interpolation and zero fill 
                ImageProcessing.RectangularToPolar(ImpInterpolationModeConstants.ImpInterpolateNearestNeighbor, _
                                                   ImpOverscanModeConstants.ImpOverscanZero)

                lblComment.Text = "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                Me.Close()
        End Select
    End Sub

    ' Generates center and radius of circle from three points

    Private Sub GenerateCircle(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal X3 As Double, ByVal Y3 As Double, ByRef CenterX As Double, ByRef CenterY As Double, ByRef Radius As Double)
        Dim Slope12 As Double = 0.0
        Dim Slope23 As Double = 0.0
        Dim TempX1 As Double = 0.0
        Dim TempY1 As Double = 0.0
        Dim TempX2 As Double = 0.0
        Dim TempY2 As Double = 0.0
        Dim B1 As Double = 0.0
        Dim B2 As Double = 0.0

        ' Chord midpoints that the perpendicular bisectors pass through, e.g. points 1 and 2 give
        ' (196.5, 381.5).
        TempX1 = (X1 + X2) / 2.0
        TempY1 = (Y1 + Y2) / 2.0
        TempX2 = (X2 + X3) / 2.0
        TempY2 = (Y2 + Y3) / 2.0

        ' Avoid divide by 0
        If (((Y2 - Y1) <> 0) And ((Y3 - Y2) <> 0)) Then
            ' in perpendicular bisector form
            Slope12 = -(X2 - X1) / (Y2 - Y1)
            ' A bisector's slope is the negative reciprocal of its chord's slope, e.g.
            ' -(246-147)/(404-359) = -2.2.
            Slope23 = -(X3 - X2) / (Y3 - Y2)
            B1 = TempY1 - (Slope12) * TempX1    ' Extract "b" from line equation y=mx+b (b=y-mx)
            B2 = TempY2 - (Slope23) * TempX2    ' Where x,y is a point on the perpendicular bisector
            ' Point of intersection (Circle's center)
            CenterX = (B2 - B1) / (Slope12 - Slope23)
            CenterY = Slope12 * CenterX + B1

        ElseIf (((Y2 - Y1) = 0) And ((Y3 - Y2) <> 0)) Then
            Slope23 = -(X3 - X2) / (Y3 - Y2)
            B2 = TempY2 - (Slope23) * TempX2
            ' Circle's center
            CenterX = TempX1
            CenterY = Slope23 * CenterX + B2

        ElseIf (((Y2 - Y1) <> 0) And ((Y3 - Y2) = 0)) Then
            ' If both chords are horizontal, no branch runs and the center keeps the caller's
            ' values.
            Slope12 = -(X2 - X1) / (Y2 - Y1)
            B1 = TempY1 - (Slope12) * TempX1
            ' Circle's center
            CenterX = TempX2
            CenterY = Slope12 * CenterX + B1

        End If

        ' Distance between 1 circle point and the center
        Radius = Math.Sqrt((CenterX - X1) ^ 2 + (CenterY - Y1) ^ 2)
    End Sub

End Class
