' Loads one monochrome image into two buffers and shows it, then on a Next click convolves one
' buffer into the other with kernel 1 and times repeated runs. The load handler sets the scroll
' ranges and the form layout, and on failure it sets StepNumber to 0. cmdNext_Click runs the
' convolution only when StepNumber is 2, and otherwise closes the form. The scroll handlers pan
' the display from the bar positions.
#Region " Imports "

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

#End Region

Partial Public Class frmExample

    Private Const EXAMPLE_IMAGE As String = "BaboonMono.mim"
    Private Const NB_LOOP As Integer = 10

    Public StepNumber As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Main Subroutine "

    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

#End Region

#Region " Load form / Init "

    Private Sub MImageConvolve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim FullImageFilename As String = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            ' Both buffers are loaded from the same file, so the destination already matches the
            ' source.
            ImageBuffer.Load(FullImageFilename, True)
            SourceImage.Load(FullImageFilename, True)

            'init ScrollBars
            HScrollBar.Minimum = 0
            ' The range is image size over zoom, so a width of 512 at ZoomX 2 gives 0 to 256.
            ' Convert.ToInt32 rounds the Double quotient to the nearest integer, with ties going
            ' to even.
            HScrollBar.Maximum = Convert.ToInt32(ImageBuffer.SizeX / Display.ZoomX)
            VScrollBar.Minimum = 0
            VScrollBar.Maximum = Convert.ToInt32(ImageBuffer.SizeY / Display.ZoomY)

            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)
            SetDesktopLocation(0, 0)

            lblComment.Text = "This program does a convolution on the displayed image." & Chr(13) & Chr(10) & _
                              "It uses a custom smoothing kernel." & Chr(13) & Chr(10) & _
                              "Click <Next> or press <Enter> to continue."
        Catch ex As System.Exception
            Windows.Forms.MessageBox.Show(ex.Message & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Click <Next> or press <Enter> to end. ", ex.Source)
            StepNumber = 0
        End Try
    End Sub

#End Region

#Region " NEXT button / Steping management "

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)
        Dim TimeCount As Double
        Dim I As Integer

        'step's business logic
        Select Case StepNumber
            Case 2
                ' The button stays disabled while the timed work runs, so a second click cannot
                ' re-enter this step.
                cmdNext.Enabled = False

                ImageProcessing.Convolve(1)

                ImageProcessing.Source1 = ImageBuffer
                ImageProcessing.Destination1 = SourceImage
                ImageProcessing.Kernels.Item(1).OverscanType = CType(-9999, ImpOverscanTypeConstants)
                ' This run happens before the timer reset, so it is not counted in the measured
                ' time.
                ImageProcessing.Convolve(1)

                Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.M_SYNCHRONOUS
                Application.Timer.Reset()

                For I = 1 To NB_LOOP
                    ImageProcessing.Convolve(1)
                Next I

                TimeCount = Application.Timer.Read()

                ' The total time is multiplied by 1000 and divided by the loop count, so a reading
                ' of 0.05 over 10 runs shows 5 ms per convolution.
                lblComment.Text = "Convolve time: " & Math.Round((TimeCount * 1000) / NB_LOOP, 3).ToString() & _
                                    " ms." & Chr(13) & Chr(10) & _
                                    "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                Close()
        End Select
    End Sub

#End Region

    Private Sub HScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar.Scroll
        ' The scroll value is used directly as the pan offset, so the bar range set at load bounds
        ' the pan.
        Display.PanX = HScrollBar.Value
    End Sub

    Private Sub VScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar.Scroll
        Display.PanY = VScrollBar.Value
    End Sub

End Class
