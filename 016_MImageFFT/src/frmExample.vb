Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

Partial Public Class frmExample
    ''' <summary>
    ''' Relative path to "noise.mim", which contains the example image.
    ''' </summary>
    Private Const EXAMPLE_IMAGE As String = "noise.mim"

    ''' <summary>
    ''' Size of the example image in pixels.
    ''' </summary>
    Private Const IMAGE_WIDTH As Integer = 256
    Private Const IMAGE_HEIGHT As Integer = 256

    ''' <summary>
    ''' X-Coordinates of the negative frequency component in the FFT image.
    ''' </summary>
    Private Const X_NEGATIVE_FREQUENCY_POSITION As Integer = 63

    ''' <summary>
    ''' X-Coordinates of the positive frequency component in the FFT image.
    ''' </summary>
    Private Const X_POSITIVE_FREQUENCY_POSITION As Integer = 191

    ''' <summary>
    ''' Y-coordinate of the frequency component in the FFT image.
    ''' </summary>
    Private Const Y_FREQUENCY_POSITION As Integer = 127

    ''' <summary>
    ''' Case 2 is the only step that processes; any other value closes the form.
    ''' </summary>
    Public StepNumber As Integer = 1

    ''' <summary>
    ''' Main executed when the application is started.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Initializes example on form load.
    ''' </summary>
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Loads image file from example directory.
            Dim filePath As String

            ' No separator is inserted, so ActiveMILImagesPath must end with one.
            filePath = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            ImageBuffer.Load(filePath, False)

            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)
            SetDesktopLocation(0, 0)

            lblComment.Text = "The frequency spectrum of a noisy image will be computed to remove the periodic noise." & ControlChars.CrLf _
                                & "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            MessageBox.Show(ex.Message + ControlChars.CrLf + ControlChars.CrLf + "Click <Next> or press <Enter> to end. ", ex.Source)
            StepNumber = 0
        End Try
    End Sub

    ''' <summary>
    ''' Displays the next step when the "Next >>" button is clicked.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ' Adjust the step number.
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

            ' Step 1 : Introduction
            Case 2
                ' Disable the button. Otherwise, the existing reference to the graphic
                ' context used to draw the circle is lost and we can't remove the circle
                ' from the FFT image.
                cmdNext.Enabled = False

                ' Compute the FFT (real, imaginary).
                ImageProcessing.FastFourierTransform( _
                    CType(1280, ImpFFTComputationModeConstants), _
                    True, False, True)

                ' Both child buffers get the same real part: ChildImage10 keeps it unchanged,
                ' while ChildImage11 is the copy whose two marked components are zeroed below.
                ChildImage10.Copy(ImageReal, ImBandConstants.M_ALL_BANDS)
                ChildImage11.Copy(ImageReal, ImBandConstants.M_ALL_BANDS)

                ' Draw a small circle at the negative frequency of the FFT image's center.
                GraphicContext1.Arc(0, 360, False)

                ' Draw a small circle at the positive frequency of the FFT image's center.
                GraphicContext2.Arc(0, 360, False)
                ' The shift stays in each drawing region, so the next two arcs land 256 pixels
                ' (IMAGE_WIDTH) to the right of the first pair and mark the same frequencies a
                ' second time.
                GraphicContext1.DrawingRegion.CenterX += IMAGE_WIDTH
                GraphicContext2.DrawingRegion.CenterX += IMAGE_WIDTH
                GraphicContext1.Arc(0, 360, False)
                GraphicContext2.Arc(0, 360, False)

                ' Set the pixels surrounded by the two circles to zero.
                Dim value As Double()
                ' A one-element array, reused by every Put below with width and height 1, so each
                ' call writes exactly one pixel.
                value = New Double() {0}
                ' The two positions are symmetric about column 127: 127 - 63 = 64 and 191 - 127 =
                ' 64, both on row 127.
                ChildImage11.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_NEGATIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ChildImage11.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_POSITIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ' This call still uses the sources and destinations set before this step; the
                ' reassignments further down only affect the inverse transform.
                ImageProcessing.FastFourierTransform( _
                    CType(0, ImpFFTComputationModeConstants), True, False, True)

                ' Remove the noise to obtain a new real and imaginary buffers.
                ImageReal.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_NEGATIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ' Each position must be zeroed in both the real and the imaginary buffer; zeroing
                ' only one part would leave that frequency in the inverse result.
                ImageImaginary.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_NEGATIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ImageReal.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_POSITIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ImageImaginary.Put(value, _
                            CType(262144, ImFormatConstants), _
                            ImBandConstants.M_ALL_BANDS, _
                            X_POSITIVE_FREQUENCY_POSITION, Y_FREQUENCY_POSITION, 1, 1)

                ' Using new real and imaginary buffers, compute the inverse FFT in the
                ' "ChildImage01" image buffer.
                ImageProcessing.Source1 = ImageReal
                ImageProcessing.Source2 = ImageImaginary
                ImageProcessing.Destination1 = ChildImage01
                ImageProcessing.Destination2 = ""

                ImageProcessing.FastFourierTransform( _
                    CType(0, ImpFFTComputationModeConstants), False, False, True)

                lblComment.Text = "The frequency components of the noise are located in the center of the circles." & ControlChars.CrLf _
                                    & "The noise was removed by setting these frequency components to zero." & ControlChars.CrLf _
                                    & "Click <Next> or press <Enter> to end."

                cmdNext.Enabled = True

                ' Disabling the button moved focus away from it; this returns focus to Next.
                cmdNext.Focus()

            Case Else
                Close()

        End Select

    End Sub

End Class
