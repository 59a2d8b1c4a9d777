Imports Matrox.ActiveMIL
Imports MDigGrabEvent.ExampleHelpers

''' <summary>
''' Form that steps through a live grab, a recording of up to MAX_NUMBER_OF_FRAMES_TO_GRAB frames
''' driven by grab events, and a looping playback at the measured rate.
''' </summary>
Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' SequenceImages is declared with this as its upper bound, so it has 21 slots, but allocation
    ''' stops once 20 images are counted.
    ''' </summary>
    Private Const MAX_NUMBER_OF_FRAMES_TO_GRAB As Integer = 20

    'Array of image buffers to store sequence
    Private SequenceImages(MAX_NUMBER_OF_FRAMES_TO_GRAB) As IImage
    'Count of the number of images allocated in SequenceImages
    Private MaxFrameCount As Integer = 0

    'Frame grabbed
    Private FrameCount As Integer = 0

    'Grab start count
    Private GrabStartCount As Integer = -2

    'Grab end count
    Private GrabEndCount As Integer = -2

    'Event index.
    Private GrabEndEvent As Integer = 0

    'Variable used for fastest framegrab rate
    Private Time As Double = 0

    'Processing thread
    Private ProcessingThread As System.Threading.Thread
    'Flag indicating that the processing thread should stop.
    Private StopProcessingThread As Integer = 1

    'Playback thread
    Private PlaybackThread As System.Threading.Thread
    'Flag indicating that the playback thread should stop.
    Private StopPlaybackThread As Integer = 1

    'Current step of the example
    Public StepNumber As Integer = 1

    'Main entry point
    Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Adjust the form size from the digitizer and image size and center it.
            AdjustFormFromDigScale(Me, Digitizer, ImageBuffer)
            'Put the form in the corner so that we can see the grab window.
            SetDesktopLocation(0, 0)

            'Add the event using a fully synchronized state since we
            'use the event object to time the acquisition time.
            GrabEndEvent = ActiveMILThreading.Events.Add(ThrStateConstants.M_NOT_SIGNALED, True)

            'Grab continuously on the ImageBuffer.
            Digitizer.GrabContinuous()

            'Make initial comment
            lblComment.Text = "Click <Next> or press <Enter> to record the sequence using ActiveMIL digitizer events." & vbNewLine

        Catch e1 As Exception
            MessageBox.Show(e1.Message & vbNewLine & vbNewLine & "Click <Next> or press <Enter> to end. ", e1.Source)
            'Set last step
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'Change step number and make appropriate changes to display controls
        AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2
                Dim Continuous As Boolean

                cmdNext.Enabled = False

                'Halt continuous grab
                Digitizer.Halt()

                'Set the application Timer to use the global mode.
                Application.Timer.UseGlobal = True

                'Allocate the images to grab into.
                Continuous = True
                While (Continuous)

                    'Create the image in the application
                    SequenceImages(MaxFrameCount) = Application.CreateObject("MIL.Image", False)

                    SequenceImages(MaxFrameCount).CanGrab = True
                    SequenceImages(MaxFrameCount).CanDisplay = False
                    SequenceImages(MaxFrameCount).CanProcess = False

                    SequenceImages(MaxFrameCount).NumberOfBands = 1
                    SequenceImages(MaxFrameCount).SizeX = ImageBuffer.SizeX
                    SequenceImages(MaxFrameCount).SizeY = ImageBuffer.SizeY

                    Try
                        SequenceImages(MaxFrameCount).Allocate()
                        MaxFrameCount += 1
                        ' Allocation ends at the limit or at the first Allocate that throws.
                        ' MaxFrameCount counts only successful allocations, so the slot that
                        ' failed is never grabbed into.
                        If (MaxFrameCount = MAX_NUMBER_OF_FRAMES_TO_GRAB) Then
                            Continuous = False
                        End If
                    Catch exception As Exception
                        Continuous = False
                    End Try

                    ' MaxFrameCount + 1 shows the next frame number, counting from one.
                    lblComment.Text = "Allocating sequence images..." & vbNewLine & _
                                       "Frame" & Convert.ToString(MaxFrameCount + 1)

                    lblComment.Update()
                End While

                'Setup grab to do
                Digitizer.GrabMode = CType(3, DigGrabModeConstants)

                'Enable grab start and grab end events.
                Digitizer.GrabStartEvent = True
                Digitizer.GrabEndEvent = True

                'Put the first image as the destination so that we don't
                'cause an access violation in the OCX.
                Digitizer.Image = SequenceImages(FrameCount)

                'Start the grab.
                Digitizer.Grab()

                'Start the processing thread.
                System.Threading.Interlocked.Exchange(StopProcessingThread, 0)
                ProcessingThread = New System.Threading.Thread(AddressOf ProcessingThreadSub)
                ' The thread runs in a single-threaded apartment because it calls the ActiveMIL
                ' COM controls.
                ProcessingThread.SetApartmentState(System.Threading.ApartmentState.STA)
                ProcessingThread.Start()

                'Wait for it to finish.
                ProcessingThread.Join()

                cmdNext.Enabled = True
                cmdNext.Focus()

                'Report recorded sequence.
                lblComment.Text = "Sequence grabbed." & vbNewLine & _
                                   "Click <Next> or press <Enter> to play the recorded sequence."
            Case 3
                ' Wait for the last grab to end before joining, so no grab still targets a
                ' sequence image when playback starts.
                Digitizer.GrabWait(DigGrabWaitConstants.M_GRAB_END)

                'Wait for the end of the thread completion.
                ProcessingThread.Join()

                'Remove the event.
                ActiveMILThreading.Events.Remove(GrabEndEvent)

                'Report recorded sequence.
                lblComment.Text = "Playing the sequence; " & MaxFrameCount.ToString() & " frames grabbed," & _
                      " at a frame rate of " & System.Math.Round(MaxFrameCount / Time, 2).ToString() & _
                      " frames/sec" & _
                      " (" & System.Math.Round(1000.0 * Time / MaxFrameCount, 2).ToString() & _
                      " ms/frame).  Click <Next> or press <Enter> to end. "

                'Set to real time event based playback
                Application.Timer.SynchronizationMode = CType(1, AppTimerSynchronizationModeConstants)

                'Start the playback thread.
                System.Threading.Interlocked.Exchange(StopPlaybackThread, 0)
                PlaybackThread = New System.Threading.Thread(AddressOf PlaybackThreadSub)
                PlaybackThread.SetApartmentState(System.Threading.ApartmentState.STA)
                PlaybackThread.Start()

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                ' The flag stays 1 unless step 3 started the playback thread, so Join runs only on
                ' a thread that exists.
                If StopPlaybackThread = 0 Then
                    System.Threading.Interlocked.Exchange(StopPlaybackThread, 1)
                    PlaybackThread.Join()
                End If
                Close()
        End Select
    End Sub

    ''' <summary>
    ''' Each GrabStart queues the following grab, so grabs chain until GrabStartCount passes
    ''' MaxFrameCount. With the count starting at -2, the first two starts keep SequenceImages(0) as
    ''' the target and only synchronize. The timer is reset on the second start, at count 0.
    ''' </summary>
    Private Sub Digitizer_GrabStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Digitizer.GrabStart
        GrabStartCount = GrabStartCount + 1

        'Reset the global timer at first GrabStart.
        If (GrabStartCount = 0) Then
            Application.Timer.Reset()
        End If

        'Queue the grab for the next image
        If (GrabStartCount <= MaxFrameCount) Then
            Digitizer.Image = SequenceImages(FrameCount)
            If (GrabStartCount > 0) Then
                FrameCount += 1
            End If
            Digitizer.Grab()

            If (GrabStartCount > 0) Then
                lblComment.Text = "Grabbing image " & FrameCount.ToString() & " of" & MaxFrameCount.ToString() & "..."
            Else
                lblComment.Text = "Synchronizing start of sequence..."
            End If

            lblComment.Update()
        End If

        'After all the images have been grabbed I read the
        'timer one last time to find out how long it took to grab
        'the all the images in the sequence
        If (GrabStartCount = MaxFrameCount) Then
            ' Time covers the starts counted from 0 to MaxFrameCount, which is MaxFrameCount frame
            ' intervals.
            Time = Application.Timer.Read()
        End If
    End Sub

    Private Sub Digitizer_GrabEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Digitizer.GrabEnd
        ' The count is incremented before the event is signalled, so the waiting thread always
        ' reads the updated value.
        GrabEndCount = GrabEndCount + 1
        'Set the state to end grab.
        CType(ActiveMILThreading.Events.Item(GrabEndEvent), IThreadingEvent).SetState(ThrStateConstants.M_SIGNALED)
    End Sub


    'This function is called by the thread in order to process grabbed data.
    Private Sub ProcessingThreadSub()
        ' The loop ends on the grab-end count alone. It exits once GrabEndCount exceeds
        ' MaxFrameCount.
        While (GrabEndCount <= MaxFrameCount)

            'Wait for the next grab end state.
            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_EVENT_WAIT, GrabEndEvent, 268435456)

            'Do that as long as we receive grab end events.
            Dim FrameNumber As Integer = GrabEndCount - 2
            ' FrameNumber lags GrabEndCount by two. Grab ends at counts -1 through 1 give a
            ' negative number and draw nothing.
            If (FrameNumber >= 0) Then
                GraphicContext.Image = SequenceImages(FrameNumber)
                GraphicContext.Text(FrameNumber.ToString())
                ImageBuffer.Copy(SequenceImages(FrameNumber), ImBandConstants.M_ALL_BANDS)
            End If
        End While

    End Sub

    'This function is called by the thread in order to play the recorded sequence.
    Private Sub PlaybackThreadSub()
        ' This local Application hides the form's Application control inside this method. It is
        ' created on this thread and released when the loop ends.
        Dim Application As MApplication
        Dim FrameNumber As Integer = 0
        Dim PlaybackTime As Double
        Application = New MApplication

        While StopPlaybackThread = 0
            'Reset the Timer.
            Application.Timer.Reset()

            'Show the SequenceImage on ImageBuffer
            ImageBuffer.Copy(SequenceImages(FrameNumber), ImBandConstants.M_ALL_BANDS)

            PlaybackTime = Application.Timer.Read()

            'Compensate for display copy time
            PlaybackTime = (Time / MaxFrameCount) - PlaybackTime

            Application.Timer.Wait(PlaybackTime)

            FrameNumber += 1
            ' Wrap to frame 0 so the sequence plays in a loop.
            FrameNumber = FrameNumber Mod MaxFrameCount
        End While
        System.Runtime.InteropServices.Marshal.ReleaseComObject(Application)
    End Sub


    ''' <summary>
    ''' Each flag is set to 1 before Close is called again, so the Closing that follows skips both
    ''' blocks and does not join twice.
    ''' </summary>
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'While the processing subroutine is called by the thread, sending
        'a message to the application could cause the form to free
        'resources while still being called back by the thread.  So,
        'we wait until the thread is done, then we can safely close the form
        If (StopProcessingThread = 0) Then
            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()
            System.Threading.Interlocked.Exchange(StopProcessingThread, 1)
            ProcessingThread.Join()
            Close()
        End If

        If (StopPlaybackThread = 0) Then
            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()
            System.Threading.Interlocked.Exchange(StopPlaybackThread, 1)
            PlaybackThread.Join()
            Close()
        End If
    End Sub
End Class
