' Records a burst of digitizer frames into a ring of grab buffers, optionally streams them to an
' AVI file as raw or JPEG/JPEG2000 images, and replays the result at the recorded frame rate.
' cmdNext_Click drives the steps: step 2 allocates buffers and starts recording, and step 3 stops
' it, reads back the frame count and rate, and launches playback. When recording to disk, each
' grabbed frame arrives in Digitizer_ProcessModifiedImage, which annotates, displays and writes
' it. PlaybackThreadSub runs on its own thread, shares NbFrames, FrameRate, StopPlayback and the
' buffer arrays with the form, and reports back through PlaybackThreadEndEvent, SetText and
' EnableControls.
Imports System.IO
Imports System.Threading
Imports Matrox.ActiveMIL

''' <summary>
''' <para> This example grabs a sequence in standard or real-time as quickly as the hardware will allow.
''' The sequence is then replayed.
'''
''' The sequence may be saved to a disk and retrieved subsequently. The images can be saved in
''' different compression formats if the correct MIL license is present.
'''
''' The frames can be overlayed with the corresponding frame numbers using the graphic context.</para>
''' </summary>
Public Class frmExample
    Inherits System.Windows.Forms.Form

#Region "#define"

    ''' <summary>
    ''' Upper index of SequenceImages. The allocation loop stops after 14 buffers and then frees
    ''' one, so at most 13 remain.
    ''' </summary>
    Const NB_IMAGE_MAX As Integer = 13
    ''' <summary>
    ''' Quality factor applied to both JPEG and JPEG2000 compressed buffers.
    ''' </summary>
    Const COMPRESSION_Q_FACTOR As Long = 50
    Const EXAMPLE_AVI As String = "ActiveMILSequence.avi"

#End Region

    Private PlaybackThread As Thread
    ''' <summary>
    ''' Declared with upper bound NB_IMAGE_MAX + 1, so it has 15 slots. Only indices below
    ''' MaxSequenceImage hold allocated images once step 2 finishes.
    ''' </summary>
    Private SequenceImages(NB_IMAGE_MAX + 1) As IImage  ' 1 for  system memory, other could be in system or board memory
    Private AVIHandler As IAVIFileHandler
    ''' <summary>
    ''' Count of usable entries in SequenceImages. It is also the loop bound when the form frees the
    ''' buffers on close.
    ''' </summary>
    Private MaxSequenceImage As Integer = 0

    ''' <summary>
    ''' Starts True, meaning no playback is running. PlaybackSequence clears it, and the closing
    ''' handler or the end handler sets it again; the playback loop polls it on each frame.
    ''' </summary>
    Private StopPlayback As Boolean = True
    ''' <summary>
    ''' True while the digitizer's multiple-buffering grab is active, so closing the form halts that
    ''' grab instead of waiting for playback.
    ''' </summary>
    Private MultipleBufferingInProgress As Boolean = False
    ''' <summary>
    ''' Seconds per replayed frame, recomputed on each playback pass and read by
    ''' OnPlaybackThreadSubEnd for the statistics text.
    ''' </summary>
    Private AverageFramePlaybackTime As Double = 0
    ''' <summary>
    ''' Frames per second used to pace playback. It comes from the AVI file when saving to disk,
    ''' otherwise from the digitizer.
    ''' </summary>
    Private FrameRate As Double = 0

    Private NbFrames As Integer = 0
    Private NbArchivedFrames As Integer
    ''' <summary>
    ''' Two compressed buffers used alternately, so one can be compressed or read while the other is
    ''' written or displayed. They stay Nothing when the uncompressed format is chosen.
    ''' </summary>
    Private ImageCompressed(1) As IImage ' temp compressed image
    Private ImageTemp As IImage

    Private TotalFramesReplayed As Integer = 0

    ''' <summary>
    ''' Raised from the playback thread, so its handler runs on that thread and must use the
    ''' Invoke-based helpers to touch controls.
    ''' </summary>
    Private Event PlaybackThreadEndEvent()

    Public StepNumber As Integer = 1


    '-----------------------------------------------------------------------------
    ' Function     : Main
    ' Purpose      : Main subroutine creates an instance of this class and calls
    '                the processing function that makes MIL calls.
    '-----------------------------------------------------------------------------
    <STAThread()> _
    Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    Public Sub New()
        MyBase.New()

        '-----------------------------------------------------------------------------
        ' Required for Windows Form Designer
        '-----------------------------------------------------------------------------
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Filled in at load time with a fixed file name inside the user's temp folder. The same file
    ''' is used for recording and replay.
    ''' </summary>
    Dim AVIFilePath As String = ""

#Region "Form MDigGrabSequence Events"

    ''' <summary>
    ''' Prepares the form for the first step and starts a live grab so the display shows the camera
    ''' image. Any failure is shown in a message box and StepNumber is set to 0.
    ''' </summary>
    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Compute the AVI file name
            AVIFilePath = System.IO.Path.GetTempPath + EXAMPLE_AVI

            '-----------------------------------------------------------------------------
            ' Adjust form size from digitizer scale.
            '-----------------------------------------------------------------------------
            ExampleHelpers.AdjustFormFromDigScale(Me, Me.Digitizer, Me.ImageBuffer)

            Me.SetDesktopLocation(0, 0)

            '-----------------------------------------------------------------------------
            ' Validate Host License Options
            '-----------------------------------------------------------------------------
            ValidateLicense()

            '-----------------------------------------------------------------------------
            'We start grabbing continuously, mostly for the purpose of setting up 
            'the display position with a live image. 
            '-----------------------------------------------------------------------------
            Digitizer.GrabContinuous()

            '-----------------------------------------------------------------------------
            ' Initialize some form components
            '-----------------------------------------------------------------------------
            lblComment.Text = "This example will grab a sequence in real-time." & vbCrLf & _
                    "Choose the sequence format." & vbCrLf & _
                    "Click <Next> or press <Enter> to record the sequence."

            ' Defaults are uncompressed images, saving to disk, and frame-number annotations.
            rbUncompressed.Checked = True
            checkSaveToDisk.Checked = True
            checkDrawFrameNumberAnnotations.Checked = True

            SetDesktopLocation(0, 0)

            ' The handler is attached once here, so every later playback end, including the
            ' zero-frame case, reaches OnPlaybackThreadSubEnd.
            AddHandler PlaybackThreadEndEvent, AddressOf OnPlaybackThreadSubEnd
        Catch except As Exception
            System.Windows.Forms.MessageBox.Show(except.Message + vbCrLf + vbCrLf + _
                                              "Click <Next> or press <Enter> to end. ", _
                                              except.Source)
            StepNumber = 0
        End Try
    End Sub


    ''' <summary>
    ''' Step 2 allocates buffers and starts recording. Step 3 stops recording, gathers the
    ''' statistics and starts playback. Any other step value closes the form.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2

                ' Locks every control while buffers are allocated, so the format and options
                ' cannot change during recording.
                EnableControls(False, False, False, False)
                Dim Ind As Integer
                Dim ReadyToStart As Boolean

                Dim CompressionType As ImCompressionTypeConstants
                If rbUncompressed.Checked Then
                    ' Zero is the uncompressed value. The Else branch below leaves the variable at
                    ' this same default.
                    CompressionType = 0 ' uncompressed. default value
                ElseIf rbLossyJPEG.Checked Then
                    CompressionType = ImCompressionTypeConstants.M_JPEG_LOSSY
                ElseIf rbLossyJPEG2000.Checked Then
                    CompressionType = ImCompressionTypeConstants.M_JPEG2000_LOSSY
                Else
                    System.Windows.Forms.MessageBox.Show("Invalid compression type, using uncompressed images")
                End If

                ' To save to disk, we need compressed image buffers
                If CompressionType = ImCompressionTypeConstants.M_JPEG2000_LOSSY Or CompressionType = ImCompressionTypeConstants.M_JPEG_LOSSY Then
                    ' Compressed buffers are made only for the lossy formats, at the digitizer
                    ' size multiplied by its scale. They are never grabbed into, displayed or
                    ' processed directly.
                    For Ind = 0 To 1
                        ImageCompressed(Ind) = DirectCast(Application.CreateObject("MIL.Image"), IImage)
                        '-----------------------------------------------------------------------------
                        ' Set some attributes of the allocated object 
                        '-----------------------------------------------------------------------------
                        ImageCompressed(Ind).NumberOfBands = Digitizer.NumberOfBands
                        ImageCompressed(Ind).SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
                        ImageCompressed(Ind).SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)
                        ImageCompressed(Ind).CompressionType = CompressionType
                        ImageCompressed(Ind).CanDisplay = False
                        ImageCompressed(Ind).CanGrab = False
                        ImageCompressed(Ind).CanProcess = False

                        ImageCompressed(Ind).Allocate()
                        If CompressionType = ImCompressionTypeConstants.M_JPEG_LOSSY Then
                            ImageCompressed(Ind).JPEGAlgorithm.QFactor = COMPRESSION_Q_FACTOR
                        ElseIf CompressionType = ImCompressionTypeConstants.M_JPEG2000_LOSSY Then
                            ' JPEG2000 settings are reached by casting the algorithm object. The
                            ' quality factor is set through its indexed QFactor property.
                            DirectCast(ImageCompressed(Ind).JPEG2000Algorithm, IJPEG2000Algorithm).QFactor(-1, COMPRESSION_Q_FACTOR)
                        End If
                    Next
                End If

                ' Allocates grab buffers one by one until 14 exist or an Allocate call throws. The
                ' label is refreshed after each attempt so progress stays visible.
                ReadyToStart = True
                While ReadyToStart
                    Dim ImageTemp As IImage
                    ImageTemp = DirectCast(Application.CreateObject("MIL.Image"), IImage)

                    ImageTemp.CanGrab = True
                    ImageTemp.CanDisplay = False
                    ImageTemp.CanProcess = False
                    '-----------------------------------------------------------------------------
                    ' Set some attributes of the allocated object 
                    '-----------------------------------------------------------------------------
                    ImageTemp.NumberOfBands = Digitizer.NumberOfBands
                    ImageTemp.SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
                    ImageTemp.SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)

                    ' Try to make the allocation happen on the frame grabber, to gain copy time
                    If CompressionType = ImCompressionTypeConstants.M_JPEG2000_LOSSY And _
                       (OwnerSystem.BoardType = SysBoardTypeConstants.M_SOLIOS_PCIE Or OwnerSystem.BoardType = SysBoardTypeConstants.M_SOLIOS_PCIE8) Then
                        ' On-board allocation is requested only for JPEG2000 on the two Solios
                        ' PCIe board types. Such buffers are later skipped for frame-number
                        ' annotation.
                        ImageTemp.Location = ImLocationConstants.M_ON_BOARD
                    End If

                    Try
                        ImageTemp.Allocate()
                        ' A buffer is stored and counted only after Allocate succeeds, so a failed
                        ' buffer never enters the sequence.
                        SequenceImages(MaxSequenceImage) = ImageTemp
                        MaxSequenceImage = MaxSequenceImage + 1
                        If MaxSequenceImage >= 14 Then
                            ReadyToStart = False ' reached maximum number of buffers
                        End If
                    Catch ex As Exception
                        ReadyToStart = False ' allocation failed, move on
                    End Try
                    lblComment.Text = "Allocating sequence images..." & vbCrLf & _
                       "Frame " & MaxSequenceImage.ToString & "."
                    lblComment.Update()
                End While

                ' Releases the most recently allocated buffer. For example, 14 successful
                ' allocations leave 13 buffers, indices 0 to 12, in the sequence.
                MaxSequenceImage = MaxSequenceImage - 1
                SequenceImages(MaxSequenceImage).Free()
                SequenceImages(MaxSequenceImage) = Nothing

                ' The live grab started at load time is halted before the sequence buffers take
                ' over the digitizer.
                Digitizer.Halt()

                '----------------------------------------------------------------------------
                'Start grabbing images to the sequence and stream the sequence to disk
                '----------------------------------------------------------------------------
                MultipleBufferingInProgress = True
                If checkSaveToDisk.Checked Then
                    AVIHandler = CreateObject("MIL.AVIFIleHandler")
                    ' Deleting the file first means the append-mode open always starts an empty
                    ' AVI. File.Delete does not throw when the file is absent.
                    File.Delete(AVIFilePath)
                    AVIHandler.Open(AVIFilePath, AVIFileFormatConstants.M_AVI_UNCOMPRESSED, AVIOpenOperationConstants.M_APPEND)
                    ' Continuous processing cycles through SequenceImages and raises
                    ' ProcessModifiedImage for every frame. It keeps running until step 3 halts
                    ' it, and the frames are written to the AVI inside that handler.
                    Digitizer.MultipleBuffering.Process(DigOperationConstants.M_GRAB_CONTINUOUS + DigOperationConstants.M_LIVE_RECORD, SequenceImages)
                    lblComment.Text = "Saving the sequence to an AVI file..." & vbCrLf & _
                                "Click <Next> or press <Enter> to continue."
                    lblComment.Update()
                Else
                    lblComment.Text = "Recording uncompressed images..." & vbCrLf
                    lblComment.Update()
                    ' 1 = M_SYNCHRONOUS
                    Digitizer.MultipleBuffering.SynchronizationMode = DigSynchronizationModeConstants.M_SYNCHRONOUS
                    ' In synchronous sequence mode, Process returns only after MaxSequenceImage
                    ' frames have been grabbed, one per buffer. That is why the in-progress flag
                    ' can be cleared immediately afterward.
                    Digitizer.MultipleBuffering.SequenceCount = MaxSequenceImage
                    Digitizer.MultipleBuffering.Process(DigOperationConstants.M_GRAB_SEQUENCE, SequenceImages)
                    MultipleBufferingInProgress = False

                    lblComment.Text = "Sequence recorded." & vbCrLf & _
                                "Click <Next> or press <Enter> to continue."
                    lblComment.Update()
                End If

                EnableControls(True, False, False, False)
            Case 3
                EnableControls(False, False, False, False)

                If (checkSaveToDisk.Checked) Then
                    lblComment.Text = "Waiting for processing to stop" & vbCrLf
                    lblComment.Update()
                    ' Halting must come before closing the file, because the event handler writes
                    ' to the AVI as long as processing runs.
                    Digitizer.MultipleBuffering.Halt()
                    MultipleBufferingInProgress = False
                    lblComment.Text &= "Closing AVI File" & vbCrLf
                    lblComment.Update()
                    AVIHandler.Close()

                    ' Frame count and rate are read back from the closed file, so playback replays
                    ' exactly what was written rather than what was grabbed.
                    NbFrames = SequenceImages(0).FileInquire(AVIFilePath, ImParameterConstants.M_NUMBER_OF_IMAGES)
                    FrameRate = SequenceImages(0).FileInquire(AVIFilePath, ImParameterConstants.M_FRAME_RATE)

                Else
                    ' Without a file, playback walks the in-memory buffers using the digitizer's
                    ' own count and rate.
                    NbFrames = Digitizer.MultipleBuffering.NumberOfFrameProcessed
                    FrameRate = Digitizer.MultipleBuffering.FrameRate()
                End If

                ' The status line always reports the digitizer's grab statistics. Milliseconds per
                ' frame are shown only when the rate is positive, which avoids dividing by zero.
                lblComment.Text = Digitizer.MultipleBuffering.NumberOfFrameProcessed.ToString & _
                                  " frames grabbed (" & Digitizer.MultipleBuffering.NumberOfFrameMissed.ToString & " missed)"
                If (Digitizer.MultipleBuffering.FrameRate > 0) Then
                    lblComment.Text &= ", at " & Math.Round(Digitizer.MultipleBuffering.FrameRate, 1).ToString & _
                        " frames/sec (" & Math.Round((1000 / Digitizer.MultipleBuffering.FrameRate), 1).ToString & " ms/frame)"
                End If
                lblComment.Text &= "." & vbCrLf & "Click <Next> or press <Enter> to end the playback."

                PlaybackSequence()

            Case Else
                Close()
        End Select
    End Sub

    ''' <summary>
    ''' Starts a playback thread when there is something to replay. With zero frames it raises the
    ''' end event directly on the calling thread.
    ''' </summary>
    Private Sub PlaybackSequence()
        EnableControls(True, False, False, False)

        If (NbFrames > 0) Then
            TotalFramesReplayed = 0

            StopPlayback = False

            PlaybackThread = New Thread(AddressOf PlaybackThreadSub)
            ' The thread creates and uses COM objects, so it is set to a single-threaded apartment
            ' before it starts.
            PlaybackThread.SetApartmentState(ApartmentState.STA)
            PlaybackThread.Start()
        Else
            RaiseEvent PlaybackThreadEndEvent()
        End If
    End Sub

    Private Sub cmdReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplay.Click
        PlaybackSequence()
    End Sub

#End Region

#Region "Digitizer ProcessModifiedImage event handler"

    ''' <summary>
    ''' Runs once per grabbed frame during continuous recording. It numbers the frame, shows it, and
    ''' writes it to the AVI either raw or through the two-buffer compression pipeline.
    ''' </summary>
    Private Sub Digitizer_ProcessModifiedImage(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDigitizerEvents_ProcessModifiedImageEvent) Handles Digitizer.ProcessModifiedImage
        ' Static keeps this counter across calls for the life of the form. It serves as a frame
        ' number starting at 1, and its lowest bit selects the compressed buffer.
        Static ProcessModifiedImageEventInvoked As Integer = 0

        ' On the first event only, contiguous bus-master copying is requested for the thread
        ' object, unless the system is remote. Any exception from this attempt is ignored.
        If (ProcessModifiedImageEventInvoked = 0) Then
            Try
                If Not OwnerSystem.Remote.Enabled Then
                    ActiveMILThreading.Threads(1).BusMasterCopyMode = ThrBusMasterCopyModeConstants.M_CONTIGUOUS
                End If
            Catch exp As Exception
            End Try
        End If

        ProcessModifiedImageEventInvoked += 1

        ' show frame number
        If checkDrawFrameNumberAnnotations.Checked And (SequenceImages(e.imageIndex).Location <> ImLocationConstants.M_ON_BOARD) Then
            GraphicContext.Image = SequenceImages(e.imageIndex)
            GraphicContext.Text(ProcessModifiedImageEventInvoked.ToString())
        End If

        ' for display
        ImageBuffer.Copy(SequenceImages(e.imageIndex))

        If checkSaveToDisk.Checked Then
            Dim ImageToWrite As IImage = Nothing
            If (Not ImageCompressed(0) Is Nothing) Then
                If ImageCompressed(0).IsAllocated Then
                    ' simulate a trigger
                    ActiveMILThreading.Wait(ThrWaitOptionConstants.M_THREAD_SOFTWARE_TRIGGER)

                    ' Define the image to be used
                    Dim CompressImageIndex As Integer = ProcessModifiedImageEventInvoked And 1

                    ' compress image
                    ImageCompressed(CompressImageIndex).Copy(SequenceImages(e.imageIndex))

                    ' Each event writes the buffer filled on the previous event. For example,
                    ' event 2 compresses into buffer 0 and writes buffer 1, which holds frame 1.
                    ' The first event therefore writes nothing.
                    If ProcessModifiedImageEventInvoked > 1 Then
                        ' save previous image
                        ImageToWrite = ImageCompressed(1 - CompressImageIndex)
                        AVIHandler.Write(ImageToWrite, Digitizer.MultipleBuffering.FrameRate)
                        NbArchivedFrames = NbArchivedFrames + 1
                    End If
                End If
            Else
                ' AVI File Handler is saving uncompressed 
                ImageToWrite = SequenceImages(e.imageIndex)
                ' Raw frames are written straight from the grab buffer, in the same event that
                ' received them.
                AVIHandler.Write(ImageToWrite, Digitizer.MultipleBuffering.FrameRate)
                NbArchivedFrames = NbArchivedFrames + 1
            End If
        End If
    End Sub

#End Region

#Region "PlaybackThread to playback the sequence."


    ''' <summary>
    ''' Replays NbFrames frames, pacing each one to 1/FrameRate seconds with a timer, and stops
    ''' early if StopPlayback is set. Its source is the AVI file when saving to disk, otherwise
    ''' SequenceImages. At the end it closes the file, releases its application object and raises
    ''' PlaybackThreadEndEvent.
    ''' </summary>
    Private Sub PlaybackThreadSub()
        ' A separate application object is created on this thread to supply its timer, and it is
        ' released at the end of the method.
        Dim oMApplication As New MApplication

        Dim TimerBestPlayback As IApplicationTimer
        Dim TimeTotalAllowedForFrame, TimeToWait As Double
        Dim TotalElapsedTime As Double = 0
        Dim CurrentImageIndex As Integer = 0
        Dim NumberOfFrames As Integer
        ' Local copy of NbFrames, because the compressed path adds one extra pass to prime its
        ' read pipeline.
        Dim NbFramesToPlay As Integer = NbFrames

        TimerBestPlayback = oMApplication.Timer()

        If checkSaveToDisk.Checked Then

            '-----------------------------------------------------------------------------
            ' Open AVI file in read mode.
            '-----------------------------------------------------------------------------
            AVIHandler.Open(AVIFilePath, AVIFileFormatConstants.M_AVI_UNCOMPRESSED, AVIOpenOperationConstants.M_READ)
        End If

        Try
            If Not OwnerSystem.Remote.Enabled Then
                ActiveMILThreading.Threads(1).BusMasterCopyMode = ThrBusMasterCopyModeConstants.M_CONTIGUOUS
            End If
        Catch exp As Exception
        End Try


        Dim ImageIndex As Integer
        NumberOfFrames = 0
        While NumberOfFrames < NbFramesToPlay And Not StopPlayback

            ' The timer is measured synchronously while the frame is produced, then switched to
            ' asynchronous for the wait below.
            TimerBestPlayback.SynchronizationMode = AppTimerSynchronizationModeConstants.M_SYNCHRONOUS

            TimerBestPlayback.Reset()

            If checkSaveToDisk.Checked Then

                If Not ImageCompressed(0) Is Nothing Then
                    If ImageCompressed(0).IsAllocated Then
                        ' The loop reads one frame ahead. Pass 0 only loads frame 0 into buffer 0.
                        ' Pass n shows the buffer loaded on pass n-1 and loads the next frame into
                        ' the other buffer. The final pass only shows a frame, so NbFrames frames
                        ' are displayed over NbFrames+1 passes.
                        ImageIndex = NumberOfFrames And 1
                        If NumberOfFrames > 0 Then
                            ' simulate a trigger
                            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_THREAD_SOFTWARE_TRIGGER)
                            TotalFramesReplayed = TotalFramesReplayed + 1
                            ImageBuffer.Copy(ImageCompressed(1 - ImageIndex))
                        Else
                            ' pipeline always needs to have a buffer ahead
                            NbFramesToPlay += 1
                        End If
                        ' Skips the read on the last pass, since nothing remains to display after
                        ' it.
                        If NumberOfFrames < NbFramesToPlay - 1 Then
                            ' load next image
                            AVIHandler.Read(ImageCompressed(ImageIndex), CurrentImageIndex, 1)
                        End If
                    End If
                Else
                    TotalFramesReplayed = TotalFramesReplayed + 1
                    ' Uncompressed AVI frames are read straight into the display buffer, which is
                    ' identified here by its name string.
                    AVIHandler.Read("ImageBuffer", CurrentImageIndex, 1)
                End If

            Else
                TotalFramesReplayed = TotalFramesReplayed + 1

                ' for display
                ImageBuffer.Copy(SequenceImages(CurrentImageIndex))

                Display.Update()
            End If

            ' Time taken to produce this frame, in seconds. It is added to the running total used
            ' for the average.
            TimeTotalAllowedForFrame = TimerBestPlayback.Read()
            TotalElapsedTime = TotalElapsedTime + TimeTotalAllowedForFrame

            '-----------------------------------------------------------------------------
            ' Compute the time we can wait for 
            '-----------------------------------------------------------------------------
            TimeToWait = 1 / FrameRate - TimeTotalAllowedForFrame

            '-----------------------------------------------------------------------------
            ' Wait until the total frame playback time has elapsed.  
            ' This way each image is played back at the same 
            ' rate as it was acquired.
            '-----------------------------------------------------------------------------

            TimerBestPlayback.SynchronizationMode() = AppTimerSynchronizationModeConstants.M_ASYNCHRONOUS
            TimerBestPlayback.Wait(TimeToWait)

            ' Only a positive wait is added to the total, so frames slower than the slot count
            ' just their load time.
            If TimeToWait > 0 Then
                TotalElapsedTime = TotalElapsedTime + TimeToWait
            End If

            '-----------------------------------------------------------------------------
            ' Increment and wrap the current image counter.
            '-----------------------------------------------------------------------------
            CurrentImageIndex = CurrentImageIndex + 1
            ' Wraps the index back to 0 after the last frame. Because the loop ends after
            ' NbFramesToPlay passes, a single replay steps through each index once.
            CurrentImageIndex = CurrentImageIndex Mod NbFramesToPlay

            ' Recomputed on every pass, so the value left for the end handler reflects the whole
            ' replay.
            AverageFramePlaybackTime = TotalElapsedTime / TotalFramesReplayed

            NumberOfFrames = NumberOfFrames + 1
        End While

        If checkSaveToDisk.Checked Then
            '-----------------------------------------------------------------------------
            ' Close AVI file.
            '-----------------------------------------------------------------------------
            AVIHandler.Close()
        End If
        System.Runtime.InteropServices.Marshal.ReleaseComObject(oMApplication)

        RaiseEvent PlaybackThreadEndEvent()
    End Sub

    ''' <summary>
    ''' Runs on whichever thread raised the end event. It shows statistics only if playback was not
    ''' stopped by closing, and only when frames were replayed. Setting StopPlayback here marks
    ''' playback as finished before Replay and Next are re-enabled.
    ''' </summary>
    Private Sub OnPlaybackThreadSubEnd()
        If Not StopPlayback Then
            ' Statistics are shown only when at least one frame was replayed.
            If TotalFramesReplayed > 0 Then
                StopPlayback = True
                ' Average seconds per frame converted for display. For example, 0.04 s gives 25
                ' frames/sec and 40 ms/frame.
                SetText(TotalFramesReplayed.ToString & " frames replayed at a frame rate of " & Math.Round((1 / AverageFramePlaybackTime), 2).ToString & _
                        " frames/sec (" & Math.Round((1000 * AverageFramePlaybackTime), 2).ToString & " ms/frame)." & vbCrLf & _
                        "Press <Replay> to replay the sequence." & vbCrLf & _
                        "Click <Next> or press <Enter> to end.")
            End If

            EnableControls(True, True, False, False)
        End If
    End Sub
#End Region

#Region "Thread Safe functions"

    Public Delegate Sub SetTextCallback(ByVal [text] As String)


    ''' <summary>
    ''' Callable from any thread. Calls from the playback thread are re-posted to the form's thread
    ''' with Invoke, which waits until the label is updated.
    ''' </summary>
    Private Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.lblComment.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            Me.lblComment.Text = [text]
            Me.lblComment.Update()
        End If
    End Sub


    Delegate Sub EnableControlsCallback(ByVal bNextButton As Boolean, ByVal bReplayButton As Boolean, ByVal bRadioButtons As Boolean, ByVal bCheckBoxes As Boolean)

    ''' <summary>
    ''' Lossy formats are disabled first and then enabled only when the matching bit is set in the
    ''' system's loaded-license value. Bit 4096 enables JPEG and bit 128 enables JPEG2000.
    ''' </summary>
    Private Sub ValidateLicense()
        ' first disable all the radio buttons
        rbLossyJPEG.Enabled = False
        rbLossyJPEG2000.Enabled = False

        Dim Value As Object

        '-----------------------------------------------------------------------------
        ' Do not allow the choice of format for which there is no license
        '-----------------------------------------------------------------------------
        Value = OwnerSystem.Inquire(SysInquireAndControlConstants.M_DCF_LOADED)

        If CInt(Value) And 4096 Then
            rbLossyJPEG.Enabled = True
        End If
        If CInt(Value) And 128 Then
            rbLossyJPEG2000.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stops whichever activity is running: recording is halted, playback is signalled and then
    ''' joined, or the live grab is halted. Only after that are all sequence and compressed buffers
    ''' freed. Each slot is checked for Nothing and allocation before freeing, so partially set-up
    ''' states close without extra steps.
    ''' </summary>
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If MultipleBufferingInProgress Then
            Digitizer.MultipleBuffering.Halt()
        ElseIf Not StopPlayback Then
            StopPlayback = True
            SetText("Waiting for playback to end...")
            ' Join blocks until PlaybackThreadSub sees StopPlayback and returns. This keeps the
            ' thread from touching buffers after they are freed below.
            PlaybackThread.Join()
        Else
            '-----------------------------------------------------------------------------
            ' Free the grab
            '-----------------------------------------------------------------------------
            If Digitizer.GrabInProgress Then
                Digitizer.Halt()
            End If
        End If

        Dim SequenceImageInd As Integer
        For SequenceImageInd = 0 To MaxSequenceImage - 1
            If Not SequenceImages(SequenceImageInd) Is Nothing Then
                If SequenceImages(SequenceImageInd).IsAllocated Then
                    SequenceImages(SequenceImageInd).Free()
                End If
                SequenceImages(SequenceImageInd) = Nothing
            End If
        Next

        For SequenceImageInd = 0 To 1
            If Not ImageCompressed(SequenceImageInd) Is Nothing Then
                If ImageCompressed(SequenceImageInd).IsAllocated Then
                    ImageCompressed(SequenceImageInd).Free()
                End If
                ImageCompressed(SequenceImageInd) = Nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Compressed formats are offered only when saving to disk, because compression is used only on
    ''' the AVI write path. Turning saving back on re-applies the license check.
    ''' </summary>
    Private Sub checkSaveToDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkSaveToDisk.CheckedChanged
        ' if not saving sequence to disk, we can only save uncompressed images
        If Not checkSaveToDisk.Checked Then
            rbUncompressed.Checked = True
            rbLossyJPEG.Checked = False
            rbLossyJPEG2000.Checked = False
            rbLossyJPEG.Enabled = False
            rbLossyJPEG2000.Enabled = False
        Else
            ValidateLicense()
        End If
    End Sub

    ''' <summary>
    ''' Sets which controls are usable, marshalling through Invoke when called from the playback
    ''' thread. The Replay button is changed only in step 3, and focus moves to Next whenever it is
    ''' enabled, so Enter advances the steps.
    ''' </summary>
    Private Sub EnableControls(ByVal bNextButton As Boolean, ByVal bReplayButton As Boolean, ByVal bRadioButtons As Boolean, ByVal bCheckBoxes As Boolean)
        If Me.lblComment.InvokeRequired Then
            Dim d As New EnableControlsCallback(AddressOf EnableControls)
            Me.Invoke(d, New Object() {bNextButton, bReplayButton, bRadioButtons, bCheckBoxes})
        Else
            Me.rbUncompressed.Enabled = bRadioButtons
            Me.rbLossyJPEG.Enabled = bRadioButtons
            Me.rbLossyJPEG2000.Enabled = bRadioButtons

            Me.checkDrawFrameNumberAnnotations.Enabled = bCheckBoxes
            Me.checkSaveToDisk.Enabled = bCheckBoxes

            ' The double negative means the Replay state changes only when StepNumber equals 3.
            If Not StepNumber <> 3 Then
                Me.cmdReplay.Enabled = bReplayButton
            End If

            Me.cmdNext.Enabled = bNextButton
            If bNextButton Then
                Me.cmdNext.Focus()
            End If
        End If
    End Sub

#End Region

End Class
