' Simulates camera autofocus. On load, the form reads one image into a source and a display
' buffer, then shows a blurred "grab" for the start lens position. At step 2, the Next click sets
' the digitizer's focus range and starts Focus. Each MoveLens event it raises re-simulates the
' grab at the reported position and updates the trackbar. Iteration and FocusPosition carry state
' across these events, and blur grows with the distance from FOCUS_BEST_POSITION.
Imports Matrox.ActiveMIL


Partial Public Class frmExample

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " MIL starting method "

    'Sample's constants
    Const EXAMPLE_IMAGE            As String = "BaboonMono.mim"
    ''' <summary>
    ''' Lens positions run from 0 to 99. MoveLens also compares event types against the values of
    ''' FOCUS_MAX_POSITION and FOCUS_MAX_NB_POSITIONS.
    ''' </summary>
    Const FOCUS_MAX_NB_POSITIONS   As Integer = 100
    Const FOCUS_MIN_POSITION       As Integer = 0
    Const FOCUS_MAX_POSITION       As Integer = 99
    Const FOCUS_START_POSITION     As Integer = 10
    Const FOCUS_SENSITIVITY        As Integer = 1
    ''' <summary>
    ''' The simulated image is sharp only at this position; each unit of distance from it adds one
    ''' smoothing pass.
    ''' </summary>
    Const FOCUS_BEST_POSITION      As Double = 50.0

    ' Declarations
    Private Iteration As Long
    Private FocusPosition As Integer
    ''' <summary>
    ''' Read by the Select Case in cmdNext_Click, and set to 0 when loading fails.
    ''' </summary>
    Public StepNumber As Integer = 1

    ' ***********************************************************************************
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

#End Region

#Region " Form Load (initialization) "

    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim MilImageFile As String = Application.ActiveMILImagesPath & EXAMPLE_IMAGE

            ' Load the source image and the image buffer.
            ImageSource.Load(MilImageFile, True)
            ' Both buffers come from the same file, so Copy and Smooth between them work on
            ' matching images.
            ImageBuffer.Load(MilImageFile, True)

            ' Clear the image buffer.
            ImageBuffer.Clear(0)

            ' Verify if the frame buffer fits on the screen and if not, inform.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

            ' Move this form to the top-left corner of the desktop.
            Me.SetDesktopLocation(0, 0)

            ' Start position 10 gives |10 - 50| = 40 smoothing passes, so the first image shown is
            ' heavily blurred.
            SimulateGrabFromCamera(FOCUS_START_POSITION)

            ' Inform user how to use example.
            lblComment.Text = "Automatic focusing operation will be done on this image." & Chr(13) & Chr(10) & _
            "Click <Next> or press <Enter> to continue."
        Catch ex As Exception
            MessageBox.Show(ex.Message & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Click <Next> or press <Enter> to end. ", _
                            ex.Source)
            StepNumber = 0
        End Try
    End Sub

#End Region


#Region " Next Button "

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim nFocusReturn As Long

        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2
                ' Tell the user what will happen and desactivate the "Next" button.
                cmdNext.Enabled = False
                lblComment.Text = "Autofocusing..."

                ' Set focus parameters
                With Digitizer.FocusParameters
                    .StartPosition = FOCUS_START_POSITION
                    .MaximumPosition = FOCUS_MAX_POSITION
                    .MinimumPosition = FOCUS_MIN_POSITION
                    ' The allowed variation is the top position divided by 16, which is 99 / 16,
                    ' about 6.2.
                    .MaximumPositionVariation = FOCUS_MAX_POSITION / 16
                End With

                '  Find and focus
                nFocusReturn = Digitizer.Focus _
                    (CType(&H200001, DigFocusModeConstants), _
                    False, True, True)

                ' Reactivate the "Next" button.
                cmdNext.Enabled = True
                cmdNext.Focus()
            ' Any step value other than 2 closes the form.
            Case Else
                Me.Close()
        End Select
    End Sub

#End Region


#Region " Display info when focus moved "

    ' ***********************************************************************************
    Private Sub Digitizer_MoveLens(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDigitizerEvents_MoveLensEvent) Handles Digitizer.MoveLens
        ' Only events whose type equals 99 or 100 are handled. Type 100 also reports the result.
        If e.eventType = FOCUS_MAX_POSITION Or e.eventType = FOCUS_MAX_NB_POSITIONS Then

            ' Redrawing the buffer at the reported position gives the digitizer a sharper or
            ' blurrier image to judge next.
            SimulateGrabFromCamera(e.position)

            ' Display information about the focus progress
            FocusPosition = e.position
            trbFocusPosition.Value = FocusPosition
            ' Iteration is never reset, so it counts every handled event since the form loaded.
            Iteration += 1

            If e.eventType = FOCUS_MAX_NB_POSITIONS Then
                lblComment.Text = "The best focus position is " & FocusPosition.ToString & Chr(13) & Chr(10) & _
                "The best focus position found in " & Iteration.ToString & " iterations." & Chr(13) & Chr(10) & _
                "Click <Next> or press <Enter> to end."
            End If
        End If
    End Sub

#End Region


#Region " Simulation Functions "

    ' ***********************************************************************************
    Private Sub SimulateGrabFromCamera(ByVal lIteration As Long)
        Dim lSmoothNb As Integer
        Dim j As Integer

        ' The distance from the best position is the number of smoothing passes; position 47 gives
        ' 3.
        lSmoothNb = Math.Abs(lIteration - FOCUS_BEST_POSITION)

        ' Distance 0 copies the source unchanged, and distance 1 smooths straight from the source
        ' into the buffer.
        If lSmoothNb = 0 Then
            ImageBuffer.Copy(ImageSource, ImBandConstants.M_ALL_BANDS)
        ElseIf lSmoothNb = 1 Then
            ImageProcessing.Source1 = ImageSource
            ImageProcessing.Destination1 = ImageBuffer
            ImageProcessing.Smooth()
        Else
            ' For n of 2 or more, the first pass goes into ImageTemp and n - 2 passes repeat in
            ' ImageTemp. The last pass writes ImageBuffer, so n passes run in all; position 10
            ' gives 1 + 38 + 1 = 40.
            ImageProcessing.Source1 = ImageSource
            ImageProcessing.Destination1 = ImageTemp
            ImageProcessing.Smooth()

            ImageProcessing.Source1 = ImageTemp
            For j = 1 To lSmoothNb - 2
                ImageProcessing.Smooth()
            Next

            ImageProcessing.Destination1 = ImageBuffer
            ImageProcessing.Smooth()
        End If
    End Sub

#End Region

End Class
