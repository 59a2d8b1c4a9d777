Option Explicit On 

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "User Code"

    Private Const EXAMPLE_IMAGE As String = "Cell.mim" 'Example image file.
    Private Const HIST_SCALE_FACTOR As Integer = 8 'Scale factor for histogram display.
    Public StepNumber As Integer = 1 'Used to determine current step of example.

    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Load the image.
            Dim ExampleImage As String
            ' This joins the strings directly, so ActiveMILImagesPath must already end with a
            ' path separator.
            ExampleImage = Application.ActiveMILImagesPath & EXAMPLE_IMAGE 'Get the path to the example image.
            ImageBuffer.Load(ExampleImage, True) 'Load the example image into a buffer and allocate space for it.

            'Allow only allocated area of image to be displayed.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            'Move form to 0,0 on screen.
            Me.SetDesktopLocation(0, 0)

            'Display Label to tell the user what is happening in this step.
            lblComment.Text = "An image of some tissue was loaded, its intensity histogram will be calculated and drawn." & vbCrLf & _
                "Click <Next> or press <Enter> to continue."
        Catch ex As Exception
            'Any exception processing is done here.
            MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "Click <Next> or press <Enter> to end. ", ex.Source)
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'Determines what to do after next button is pressed.

        Call ExampleHelpers.AdjustStepNumber(Me)
        ' Only step 2 draws the histogram. Every other value closes the form, including the 0
        ' set after a failed load.
        Select Case StepNumber
            Case 2
                'Compute the histogram.
                ImageProcessing.Histogram()

                'Declare variables to hold the x and y coordinates.
                Dim i As Integer
                ' Each array holds indices 0 through 256, so Results.Count must be at most 257
                ' or the loop goes out of range.
                Dim XFrom(256) As Double
                Dim YFrom(256) As Double
                Dim XTo(256) As Double
                Dim YTo(256) As Double

                'Get the bounds of the displayed region.
                Dim DrawingRegion As RegionOfInterestDouble = GraphicContext.DrawingRegion

                'Use the histogram to draw vertical lines along the bottom of the image.
                'Each line represents the value of 1 index in the histogram scaled down
                'by a factor of 8.
                For i = 0 To ImageProcessing.Results.Count - 1
                    ' Bin i is drawn at StartX + i + 1, so bin 0 sits at StartX + 1 and bin
                    ' 255 at StartX + 256.
                    XFrom(i) = i + DrawingRegion.StartX + 1
                    YFrom(i) = DrawingRegion.StartY
                    XTo(i) = i + DrawingRegion.StartX + 1
                    YTo(i) = DrawingRegion.StartY - (CInt(ImageProcessing.Results(i)) / HIST_SCALE_FACTOR)
                Next i

                'Call function to draw the histogram.
                GraphicContext.LineSegments(XFrom, YFrom, XTo, YTo)

                'Display label to tell the user what is happening in this step.
                lblComment.Text = "The Histogram of the image was calculated and drawn." & vbCrLf & _
                    "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()
            Case Else
                Me.Close()
        End Select
    End Sub

#End Region

End Class
