Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Threading
Imports Matrox.ActiveMIL
Imports Microsoft.VisualBasic.ControlChars

Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Variables"


#Region "Global Declarations/Variables"

    Dim DoubleBufferingThread As Thread
    ''' <summary>
    ''' Stays True until the thread starts and is set True again to stop it.
    ''' </summary>
    Dim StopDoubleBuffering As Boolean = True
    Dim DoubleBufferingImage(2) As IImage  ' Image buffer used to
    ' double buffer.
    Dim GraphicContexts(2) As IGraphicContext
    ''' <summary>
    ''' Written by the worker thread and read on the form's thread only after Join.
    ''' </summary>
    Dim ProcessingCount As Integer = 0
    Dim Time As Double = 0

    Public StepNumber As Integer = 1
#End Region

#End Region

#Region "Methods"


#Region "Main Example Body and Code"

    '----------------------------------------------------------------------------
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        Try
            ExampleHelpers.AdjustFormFromDigScale(Me, Digitizer, ImageBuffer)

            ' Move window to the top left corner
            SetDesktopLocation(0, 0)

            ' MODIFY DEFAULT SETTINGS

            ' Modify target buffer size
            ImageBuffer.SizeX = System.Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
            ' For example, a size of 640 at a scale of 0.5 gives 320.
            ImageBuffer.SizeY = System.Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)

            ' ALLOCATE OBJETS

            ImageBuffer.Allocate()

            'Init the double buffering images with the ocx objects
            DoubleBufferingImage(0) = ImageDoubleBuffering1.GetOcx
            DoubleBufferingImage(1) = ImageDoubleBuffering2.GetOcx

            'Init the graphic contexts
            GraphicContexts(0) = GraphicContext1.GetOcx
            GraphicContexts(1) = GraphicContext2.GetOcx

            ' Start continuously acquiring from the digitizer
            Digitizer.GrabContinuous()

            lblComment.Text = "Double buffering acquisition." + vbCrLf + _
                              "Click <Next> or press <Enter> to start."
        Catch excep As Exception
            MessageBox.Show(excep.Message + vbCrLf + vbCrLf + _
                            "Click <Next> or press <Enter> to end. ", excep.Source)
            StepNumber = 0
        End Try

    End Sub

    '----------------------------------------------------------------------------
    ' Advance Example Steps
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdNext.Click

        ' Get next step number or exit if done
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            ' Start Double Buffering
            Case 2
                cmdNext.Enabled = False

                ' Halt continuous grab
                Digitizer.Halt()

                ' We are going to launch a thread within which we will do the
                ' double buffering.  DoubleBufferingThread variable will hold the
                ' thread running method.  DoubleBufferingThreadSub
                StopDoubleBuffering = False

                DoubleBufferingThread = New Thread(AddressOf DoubleBufferingThreadSub)
                ' The thread drives the ActiveX controls, so it is started in a single-threaded
                ' apartment like the form's own thread.
                DoubleBufferingThread.SetApartmentState(ApartmentState.STA)
                DoubleBufferingThread.Start()

                lblComment.Text = "Double buffered processing in progress..." + vbCrLf + _
                       "Click <Next> or press <Enter> to continue. "

                cmdNext.Enabled = True
                cmdNext.Focus()

                ' Stop Double Buffering
            Case 3
                cmdNext.Enabled = False
                lblComment.Text = "Waiting for thread to end..."
                lblComment.Update()

                ' Stopping Double Buffering
                StopDoubleBuffering = True
                ' Waits for the thread, so ProcessingCount and Time are final before they are read
                ' here.
                DoubleBufferingThread.Join()

                lblComment.Text = ProcessingCount.ToString() & " frames grabbed, at " & _
                                  "a frame rate of " & _
                                  Round(ProcessingCount / Time, 2).ToString() & _
                                  " frames/sec"

                ' No ms/frame is shown when no frame was processed, since that would divide by
                ' zero; 300 frames in 10 s gives 30 frames/sec and 33.33 ms/frame.
                If ProcessingCount > 0 Then
                    lblComment.Text = lblComment.Text + " (" + _
                                      Round((1000 * Time / ProcessingCount), 2).ToString() + _
                                      " ms/frame )"
                End If

                lblComment.Text = lblComment.Text + "." + vbCrLf + "Click <Next> or press " & _
                                  "<Enter> to end."

                cmdNext.Enabled = True
                cmdNext.Focus()


            Case Else
                Me.Close()

        End Select

    End Sub

    'This thread will do all the parallel processing
    Private Sub DoubleBufferingThreadSub()

        Dim ProcessingIndex As Integer = 0

        ' Set timer to 1 usec.
        Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.Microsecond

        ' Both buffers take ImageBuffer's size so every grab has the same size.
        DoubleBufferingImage(0).SizeX = ImageBuffer.SizeX
        DoubleBufferingImage(0).SizeY = ImageBuffer.SizeY
        DoubleBufferingImage(0).Allocate()

        DoubleBufferingImage(1).SizeX = ImageBuffer.SizeX
        DoubleBufferingImage(1).SizeY = ImageBuffer.SizeY
        DoubleBufferingImage(1).Allocate()

        'Ask to grab in the first buffer
        Digitizer.Image = DoubleBufferingImage(0)
        Digitizer.Grab()

        ' While the digitizer fills one buffer, the other one, filled by the previous grab, is
        ' labelled and inverted; the first grab before the loop means there is always a filled
        ' buffer to process.
        While Not StopDoubleBuffering
            'Switch the digitizer to the other image buffer
            Digitizer.Image = DoubleBufferingImage(1 - ProcessingIndex)

            'Grab a frame in the other image buffer
            Digitizer.Grab()

            'Reset the timer only on the first valid frame
            If ProcessingCount = 0 Then
                'Reset the timer
                Application.Timer.Reset()
            End If

            'Now do our parallel processing on the first image
            'In this case, we set the image into the graphic context for
            'display and it is annotated
            'Then simply invert it all and we are done!
            ImageProcessing.Source1 = DoubleBufferingImage(ProcessingIndex)

            ' The graphic contexts are paired by index with the image buffers.
            GraphicContexts(ProcessingIndex).Text(ProcessingCount.ToString())

            ImageProcessing.Not()

            ' Toggles the index between 0 and 1, so each pass processes the buffer the last pass
            ' grabbed into.
            ProcessingIndex = 1 - ProcessingIndex
            ProcessingCount += 1
        End While

        'End
        Digitizer.GrabWait(DigGrabWaitConstants.End)

        ' Read after the last grab ends, so the measured time covers every counted frame.
        Time = Application.Timer.Read()

    End Sub

    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' True means no thread is running; it is False only between steps 2 and 3, so closing then
        ' must stop and join the thread before the controls go away.
        If Not StopDoubleBuffering Then
            cmdNext.Enabled = False

            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()

            ' Stopping Double Buffering
            StopDoubleBuffering = True
            DoubleBufferingThread.Join()
        End If
    End Sub
#End Region

#End Region

End Class
