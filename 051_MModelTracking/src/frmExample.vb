Imports System.Threading
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.PatternMatching

Partial Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '************************************' 
    '***** Visual Basic 6 equivalent *****' 
    '************************************'
    'This program features the PatternMatching OCX, the ModelFinder OCX, and 
    'the ActiveMIL.Display control.
    'The example demonstrates how to find and track a non symmetric target, 
    'using the grey-scale pattern matching module, and the geometric pattern
    'matching module.
    'The search speed type is set to high for the grey-scale module and to
    'very high for the geometric module.
    'This increases the search speed, by fixing the target angle range to
    '-45 to +45 degrees. This angle range is sufficient to find the target. Increasing
    'the angle range may slow down target localization.
    'The acceptance threshold is fixed at 50% to increase reliability for a non symmetric 
    'target.
    'The number of results is fixed at 1.

    '*******************************' 
    '***** Demo variables declaration *****' 
    '*******************************'
    Const MODEL_SIZE As Integer = 128          '  Size of model
    ''' <summary>
    ''' This is a percentage score; matches below 50 are not returned.
    ''' </summary>
    Const MODEL_MIN_MATCH_SCORE As Double = 50    '  Min Score

    '*******************************' 
    '***** Thread related variables declaration *****' 
    '*******************************'
    Private ImageDoubleBuffering(2) As IImage
    Private PatFindThread As Thread
    ''' <summary>
    ''' True means the thread is not running. The Closing handler and Case Else rely on this to skip
    ''' waiting for a thread that was never started.
    ''' </summary>
    Private StopPatFindThread As Boolean = True
    Private ModFindThread As Thread
    ''' <summary>
    ''' True means the thread is not running. The Closing handler and Case Else rely on this to skip
    ''' waiting for a thread that was never started.
    ''' </summary>
    Private StopModFindThread As Boolean = True
    Private AutoEvent As AutoResetEvent
    ''' <summary>
    ''' This is public so the step helper can read and change it.
    ''' </summary>
    Public StepNumber As Integer = 1

#Region " EVENTS "

    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Create a new Event to Wait for Threads to End
            AutoEvent = New AutoResetEvent(False)

            'Set the right dimensions to the Form then OCX's 
            ExampleHelpers.AdjustFormFromDigScale(Me, Digitizer, ImageBuffer)

            'Do an allocate on ImageModel
            If (ImageModel.IsAllocated) Then ImageModel.Free()

            'Set the ImageModel Dimensions according to the Digitizer
            ImageModel.SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
            ' The model image takes the scaled digitizer size. For example, a width of 640 at
            ' scale 0.5 gives 320. Convert.ToInt32 rounds the Double product.
            ImageModel.SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)

            'Allocate ImageModel
            ImageModel.Allocate()

            'Move the Form to the top left corner of the screen.
            'This is done because when copying from the buffer to the model, the DC of the buffer is checked.
            'Only the part of the screen that is visible is copied to the model this is why
            'the form is moved to (0, 0).
            Me.SetDesktopLocation(0, 0)

            'Grab Continuously on ImageBuffer
            Digitizer.GrabContinuous()

            'Affect Image1 and Image2 to THread Objects
            ImageDoubleBuffering(0) = ImageFind1.GetOcx
            ' The threads use the underlying IImage objects, not the form's AxHost wrappers.
            ImageDoubleBuffering(1) = ImageFind2.GetOcx

            'Draw Marker at predefined location
            With GraphicContext
                With .DrawingRegion
                    ' This centres a MODEL_SIZE square in the image. For a 640 x 480 buffer:
                    ' StartX = 320 - 64 = 256, StartY = 240 - 64 = 176, EndX = 384, EndY = 304.
                    ' The model regions in steps 2 and 4 use the same centring, so change them
                    ' together.
                    .StartX = Convert.ToInt32((ImageBuffer.SizeX / 2) - (MODEL_SIZE / 2))
                    .StartY = Convert.ToInt32((ImageBuffer.SizeY / 2) - (MODEL_SIZE / 2))
                    .EndX = .StartX + MODEL_SIZE
                    .EndY = .StartY + MODEL_SIZE
                End With
                .Rectangle(False, 0.0)
            End With

            'Add instructions to the Form
            lblComment.Text = "Place a unique model to find in the marked rectangle." & vbCrLf & _
                                "Click <Next> or press <Enter> to continue."

        Catch Ex As Exception

            MessageBox.Show(Ex.Message & ControlChars.NewLine & _
                            ControlChars.NewLine & "Click <Next> or press <Enter> to end. ", Ex.Source)

            ' The later steps depend on the allocations above, which may not have happened after a
            ' failure here.
            StepNumber = 0

        End Try

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        Dim CustomName As String = ""

        'Modify the text of the lblStep
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

            Case 2
                ' The button stays disabled while the step runs, because DoEvents in WaitEvent can
                ' otherwise deliver a second click mid-step.
                cmdNext.Enabled = False

                'Remove the marker from the display
                Display.ClearOverlay()

                'Halt the Digitizer
                Digitizer.Halt()

                'Copy ImageBuffer to ImageModel
                ImageModel.Copy(ImageBuffer)

                'Copy ImageModel to ImageBuffer
                ImageBuffer.Copy(ImageModel)

                'Update the Display
                Display.Update()

                ' The model region uses the same centring as the marker drawn at load, so what the
                ' user framed is what becomes the model.
                With PatternMatching.Models
                    'Define a Model with ImageModel
                    Dim ModelIndex As Integer = .Add(ImageModel, (ImageModel.SizeX / 2) - (MODEL_SIZE / 2), (ImageModel.SizeY / 2) - (MODEL_SIZE / 2), MODEL_SIZE, MODEL_SIZE)


                    'Draw the Model in the overlay image

                    With .Item(ModelIndex)
                        .Draw(GraphicContext, CType(1048608, PatDrawOperationConstants))

                        'Change the acceptance threshold
                        .AcceptanceThreshold = MODEL_MIN_MATCH_SCORE

                        'Change Search Speed Type to HIGH
                        .Speed = PatHighLowConstants.pHigh

                        'Change position accuracy to low
                        .PositionAccuracy = PatHighLowConstants.pLow

                        'Preprocess the Model
                        .Preprocess()
                        CustomName = "A Grayscale Model was defined. Model dimensions: " + MODEL_SIZE.ToString + " x " + MODEL_SIZE.ToString + "." & vbCrLf & _
                                     "Model Center: " + Math.Round(.OriginalPositionX, 2).ToString + ", " + Math.Round(.OriginalPositionY, 2).ToString + ". Model is scale and rotation dependant." & vbCrLf & _
                                     "Click <Next> or press <Enter> to continue."
                    End With
                End With

                lblComment.Text = CustomName

                cmdNext.Enabled = True

                'Set focus on the button
                cmdNext.Focus()

            Case 3
                cmdNext.Enabled = False

                'Clear all graphics on the display
                Display.ClearOverlay()

                ' create new instance
                StopPatFindThread = False
                PatFindThread = New Thread(AddressOf PatFindThreadSub)
                ' The thread calls ActiveX objects, so it is given a single-threaded apartment.
                ' SetApartmentState must be called before Start.
                PatFindThread.SetApartmentState(ApartmentState.STA)
                PatFindThread.Start()

                'Add instructions to the Form

                lblComment.Text = "Continuously finding the Grayscale model." & vbCrLf & _
                                "Click <Next> or press <Enter> to stop."

                cmdNext.Enabled = True

                'Set focus on the button
                cmdNext.Focus()

            Case 4

                ' The button is disabled first, because WaitEvent pumps messages and a click
                ' during the wait would re-enter this handler.
                cmdNext.Enabled = False

                'Add instructions to the Form
                lblComment.Text = "Waiting for thread to end..."
                ' This forces a repaint so the message appears before the UI thread starts
                ' waiting.
                lblComment.Update()

                ' The worker reads this flag once per loop pass. It finishes the current find,
                ' waits for the grab and frees its buffers before setting AutoEvent. The copy
                ' below must come after the wait, because the worker copies into ImageBuffer on
                ' every pass.
                StopPatFindThread = True

                'Wait for the thread to stop
                WaitEvent()

                'Copy the model back to ImageBuffer  so we can display it while searching 
                'for the geometric model.
                ImageBuffer.Copy(ImageModel)

                'Display the Image Buffer
                Display.Image = ImageBuffer

                ' The model region uses the same centring as the marker drawn at load and the
                ' grey-scale model in step 2.
                With ModelFinder.Models
                    'Define a model with ImageModel
                    Dim ModModelIndex As Integer = .AddImageModel(ImageModel, (ImageModel.SizeX / 2) - (MODEL_SIZE / 2), (ImageModel.SizeY / 2) - (MODEL_SIZE / 2), MODEL_SIZE, MODEL_SIZE)

                    'Draw on the Overlay Image
                    GraphicContext.Image = Display.OverlayImage

                    'Draw the geometric model in the overlay image
                    .Item(ModModelIndex).Draw(GraphicContext, CType(1048608, Matrox.ActiveMIL.ModelFinder.ModDrawOperationConstants))

                    'Set the Search Speed Mode to very high
                    .Speed = Matrox.ActiveMIL.ModelFinder.ModMediumHighConstants.modVeryHigh

                    'Change the acceptance threshold
                    .Item(ModModelIndex).Acceptance = MODEL_MIN_MATCH_SCORE

                    Try
                        'Preprocess the model
                        ModelFinder.Preprocess()

                        CustomName = "The Geometric target model was defined. Model dimensions:" + MODEL_SIZE.ToString + " x " + MODEL_SIZE.ToString + "." + vbCrLf + _
                                        "Model Center: " + Math.Round(.Item(1).ImageDefinition.OriginalReferenceX, 2).ToString + ", " + Math.Round(.Item(1).ImageDefinition.OriginalReferenceY, 2).ToString + ". Model is scale and rotation dependant.  " + vbCrLf + _
                                        "Click <Next> or press <Enter> to continue."

                    Catch Ex As Exception
                        MessageBox.Show(Ex.Message & ControlChars.NewLine & _
                                        ControlChars.NewLine & "Click OK to end", Ex.Source)

                        Me.Close()

                    End Try

                End With

                ' If preprocessing failed, CustomName is still empty here.
                lblComment.Text = CustomName

                cmdNext.Enabled = True

                'Set focus on the button
                cmdNext.Focus()

            Case 5

                cmdNext.Enabled = False

                'Clear all graphics on the display
                Display.ClearOverlay()

                'Start the ThreadSub procedure

                StopModFindThread = False
                ModFindThread = New Thread(AddressOf ModFindThreadSub)
                ' The thread calls ActiveX objects, so it is given a single-threaded apartment.
                ' SetApartmentState must be called before Start.
                ModFindThread.SetApartmentState(ApartmentState.STA)
                ModFindThread.Start()

                'Add instructions to the Form

                lblComment.Text = "Continuously finding the Geometric model." & vbCrLf & _
                                  "Click <Next> or press <Enter> to end."

                cmdNext.Enabled = True

                'Set focus on the button
                cmdNext.Focus()

            ' This handles any step number other than 2 to 5.
            Case Else
                cmdNext.Enabled = False

                ' The grey-scale thread was already stopped in step 4, so only the geometric
                ' thread can still be running here.
                If Not StopModFindThread Then

                    'Add instructions to the Form

                    lblComment.Text = "Waiting for thread to end..."
                    lblComment.Update()

                    StopModFindThread = True

                    'Wait for the thread to stop
                    WaitEvent()

                End If

                ' Both stop flags are already True at this point, so the Closing handler skips its
                ' own WaitEvent. AutoEvent was consumed by the wait above, and a second wait would
                ' never be signalled.
                Me.Close()

        End Select

    End Sub

    ''' <summary>
    ''' The form can be closed at any step, so each worker is stopped and awaited before the form's
    ''' objects go away.
    ''' </summary>
    Private Sub frmExample_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Stop the continuous grab if the grab is in progress
        If Digitizer.GrabInProgress Then Digitizer.Halt()

        'Check if the pattern matching continuos grab thread is still running
        If Not StopPatFindThread Then	'if the thread is still runing
            'Add instructions to the Form

            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()

            StopPatFindThread = True

            'Wait for the thread to stop
            WaitEvent()

        End If

        'Check if the model finder continuos grab thread is still running
        If Not StopModFindThread Then	'if the thread is still runing
            'Add instructions to the Form

            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()

            StopModFindThread = True

            'Wait for the thread to stop
            WaitEvent()

        End If

    End Sub

    Private Sub WaitEvent()

        ' The wait polls every 10 ms and pumps messages between polls. The worker calls Me.Invoke
        ' to print results, and Invoke blocks until the UI thread handles it, so a plain blocking
        ' wait here would never return.
        While Not AutoEvent.WaitOne(10, _
                True)

            System.Windows.Forms.Application.DoEvents()

        End While

    End Sub

#End Region

#Region " THREAD SUB "

#Region " PATTERN MATCHING CONTINUOUS GRAB =  "
    '*******************************************************
    '* The Thread Sub
    '* Note the simplicity of this programing stile
    '* apposed to on in Workshop Sample.
    '*******************************************************
    ' if the user chooses exit from the menu
    ' while a thread is running the thread will have
    ' to be stopped this is done via this call to stop the
    ' thread by ann extrnal event

    'Pats specific
    Delegate Sub PrintPatResultsCallback(ByVal FrameRate As Double)

    Private Sub PrintPatResults(ByVal FrameRate As Double)

        Dim strResult As String


        If listResults.InvokeRequired Then
            Dim MyPrint As New PrintPatResultsCallback(AddressOf PrintPatResults)
            ' Invoke is synchronous, so the worker waits here until the UI thread has written the
            ' results.
            Me.Invoke(MyPrint, New Object() {FrameRate})
        Else
            If PatternMatching.Results.Count > 0 Then
                'Display position X
                strResult = "X =" + Str(Math.Round(PatternMatching.Results.Item(1).PositionX, 2))
                ' Result and model collections are indexed from 1. Item(1) is the single result
                ' the search is limited to.
                listResults.Items(0).SubItems(0).Text = strResult

                'Display position Y
                strResult = "Y =" + Str(Math.Round(PatternMatching.Results.Item(1).PositionY, 2))
                listResults.Items(0).SubItems(1).Text = strResult

                'Display Score
                strResult = Str(Math.Round(PatternMatching.Results.Item(1).Score, 1)) + "%"
                listResults.Items(0).SubItems(2).Text = strResult

            Else
                strResult = "Not found"
                listResults.Items(0).SubItems(0).Text = strResult
                listResults.Items(0).SubItems(1).Text = strResult
                ' When nothing is found, the threshold is shown so the user can see what score was
                ' needed.
                strResult = "Minimum score" + Str(Math.Round(PatternMatching.Models.Item(1).AcceptanceThreshold, 1)) + "%"
                listResults.Items(0).SubItems(2).Text = strResult

            End If

            'Display Frame Rate
            strResult = Str(FrameRate) + " fps"
            ' Str pads positive numbers with a leading space, so 29.5 shows as " 29.5 fps".
            listResults.Items(0).SubItems(3).Text = strResult
        End If

    End Sub


    Private Sub PatFindThreadSub()

        'Local variable Declaration
        Dim ImageAppIndex As Integer = 0
        ' This holds the timer reading, which the loop comments describe as seconds. The rate is
        ' frames divided by time; for example, 60 frames in 2.0 seconds gives 30 fps. The first
        ' pass gives 0 frames.
        Dim TimerInit As Double = 0

        ' This clears any earlier signal, so WaitEvent returns only when this run sets the event
        ' at the end.
        AutoEvent.Reset()

        'allocate image double buffer
        
        ImageDoubleBuffering(0).SizeX = ImageBuffer.SizeX
        ImageDoubleBuffering(0).SizeY = ImageBuffer.SizeY
        ' The buffers take the size of ImageBuffer so the copy at the end of each pass matches it.
        ImageDoubleBuffering(0).Allocate()

        ImageDoubleBuffering(1).SizeX = ImageBuffer.SizeX
        ImageDoubleBuffering(1).SizeY = ImageBuffer.SizeY
        ImageDoubleBuffering(1).Allocate()


        ' call to set the digitiser to continuous grabing in buffer 1
        Digitizer.GrabMode = CType(2, DigGrabModeConstants)
        Digitizer.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))

        ' This first grab fills buffer 0. The grab that follows queues the next frame before the
        ' loop starts.
        Digitizer.Grab()

        ' call to set the digitiser to continuous grabing in buffer 2
        ' this creates a double buffering effect improving the frame rate
        ' while the pattern matching functions are called decreasing the
        ' frame rate slightly
        Digitizer.Grab()

        ' call to start the global application timer
        ' the global timer was chosen for simplicity in then
        ' example you can use any of MIL time functions to determine frame rate
        Application.Timer.Reset()

        ' Ttread does not know whether this is the last occurance of does the
        ' the thread is still running, and so continues to run until all
        ' pending request end
        'Continuously do pattern matching untill StopPatFindThread been set
        While Not StopPatFindThread
            ' The digitizer fills the other buffer while the search runs on this one. At index 0
            ' the grab goes to buffer 1 and the search reads buffer 0; at index 1 the grab goes to
            ' buffer 0 and the search reads buffer 1.
            Digitizer.Image = ImageDoubleBuffering((ImageAppIndex + 1) Mod 2)

            ' start digitiser image capture
            Digitizer.Grab()

            'Read the global application timer
            TimerInit = Application.Timer.Read()


            ' search for a model in the current image in buffer and display the result
            PatternMatching.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))
            ' The search reads the buffer filled on the previous pass while the next grab is in
            ' progress.
            PatternMatching.FindModel()


            ' check to find if the model was found
            ' if found then draw the result
            If PatternMatching.Results.Count <> 0 Then
                'set destination image
                GraphicContext.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))

                'Draw the results
                PatternMatching.Results.Item(1).Draw(GraphicContext, CType(96, PatDrawOperationConstants))


            End If

            ' uupdate the result display no references to the display were made but
            ' a direct access is made to the display buffer located at imageapp
            ' this effects the display if color frame grabbed

            ' as the run time of the pattern matching function measured in milliseconds where
            ' the graber is microseconds, memory transfers, bus mastering, and copying the
            ' graphic content from the overlay to the base can not be registered at the
            ' application level. this is to display values measure in seconds

            ' update the result display
            If StopPatFindThread = False Then PrintPatResults(Math.Round(CDbl(ImageAppIndex) / TimerInit, 2))

            'Copy the image buffer to the display buffer
            ImageBuffer.Copy(ImageDoubleBuffering((ImageAppIndex Mod 2)))

            ' The counter serves both as the frame count for the rate and, through Mod 2, as the
            ' buffer selector.
            ImageAppIndex = ImageAppIndex + 1

        End While

        'Wait for grab to finilise
        Digitizer.GrabWait(DigGrabWaitConstants.M_GRAB_END)


        ' The buffers are freed only after the grab wait above, so no pending grab still writes
        ' into them.
        ImageDoubleBuffering(0).Free()
        ImageDoubleBuffering(1).Free()

        'Set the event to notify that the thread stoped
        AutoEvent.Set()

    End Sub

#End Region

#Region " MODEL FINDER CONTINUOUS GRAB "

    'Mods Specifics
    Delegate Sub PrintModResultsCallback(ByVal FrameRate As Double)

    Private Sub PrintModResults(ByVal FrameRate As Double)
        Dim strResult As String

        If listResults.InvokeRequired Then
            Dim MyPrint As New PrintModResultsCallback(AddressOf PrintModResults)
            Me.Invoke(MyPrint, New Object() {FrameRate})

        Else

            If ModelFinder.Results.Count > 0 Then
                'Display position X
                strResult = "X =" + Str(Math.Round(ModelFinder.Results.Item(1).PositionX, 2))
                listResults.Items(0).SubItems(0).Text = strResult

                'Display position Y
                strResult = "Y =" + Str(Math.Round(ModelFinder.Results.Item(1).PositionY, 2))
                listResults.Items(0).SubItems(1).Text = strResult

                'Display Score
                strResult = Str(Math.Round(ModelFinder.Results.Item(1).Score, 1)) + "%"
                listResults.Items(0).SubItems(2).Text = strResult
            Else
                strResult = "Not found"
                listResults.Items(0).SubItems(0).Text = strResult
                listResults.Items(0).SubItems(1).Text = strResult
                strResult = "Minimum score" + Str(Math.Round(ModelFinder.Models.Item(1).Acceptance, 1)) + "%"
                listResults.Items(0).SubItems(2).Text = strResult

            End If

            'Display Frame Rate
            strResult = Str(FrameRate) + " fps"
            listResults.Items(0).SubItems(3).Text = strResult
        End If

    End Sub

    ''' <summary>
    ''' This thread shares ImageDoubleBuffering, AutoEvent, Digitizer and GraphicContext with
    ''' PatFindThreadSub. Step 4 waits for the grey-scale thread to end before step 5 starts this
    ''' one.
    ''' </summary>
    Private Sub ModFindThreadSub()

        'Local variable Declaration
        Dim ImageAppIndex As Integer = 0
        Dim TimerInit As Double = 0

        ' This clears any earlier signal, so WaitEvent returns only when this run sets the event
        ' at the end.
        AutoEvent.Reset()

        'allocate image double buffer
        
        ImageDoubleBuffering(0).SizeX = ImageBuffer.SizeX
        ImageDoubleBuffering(0).SizeY = ImageBuffer.SizeY
        ImageDoubleBuffering(0).Allocate()

        ImageDoubleBuffering(1).SizeX = ImageBuffer.SizeX
        ImageDoubleBuffering(1).SizeY = ImageBuffer.SizeY
        ImageDoubleBuffering(1).Allocate()


        ' call to set the digitiser to continuous grabing in buffer 1
        Digitizer.GrabMode = CType(2, DigGrabModeConstants)
        Digitizer.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))

        Digitizer.Grab()

        ' call to set the digitiser to continuous grabing in buffer 2
        ' this creates a double buffering effect improving the frame rate
        ' while the pattern matching functions are called decreasing the
        ' frame rate slightly
        Digitizer.Grab()

        ' call to start the global application timer
        ' the global timer was chosen for simplicity in then
        ' example you can use any of MIL time functions to determine frame rate
        Application.Timer.Reset()

        ' Ttread does not know whether this is the last occurance of does the
        ' the thread is still running, and so continues to run until all
        ' pending request end
        'Continuously do pattern matching untill StopModFindThread been set
        While Not StopModFindThread
            Digitizer.Image = ImageDoubleBuffering((ImageAppIndex + 1) Mod 2)

            ' start digitiser image capture
            Digitizer.Grab()

            'Read the global application timer
            TimerInit = Application.Timer.Read()


            ' search for a model in the current image in buffer and display the result
            ModelFinder.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))
            ModelFinder.Find()


            ' check to find if the model was found
            ' if found then draw the result
            If ModelFinder.Results.Count <> 0 Then
                'set destination image
                GraphicContext.Image = ImageDoubleBuffering((ImageAppIndex Mod 2))
                'Draw the results
                ModelFinder.Results.Item(1).Draw(GraphicContext, CType(100, Matrox.ActiveMIL.ModelFinder.ModDrawOperationConstants))
            End If

            ' uupdate the result display no references to the display were made but
            ' a direct access is made to the display buffer located at imageapp
            ' this effects the display if color frame grabbed

            ' as the run time of the pattern matching function measured in milliseconds where
            ' the graber is microseconds, memory transfers, bus mastering, and copying the
            ' graphic content from the overlay to the base can not be registered at the
            ' application level. this is to display values measure in seconds

            ' update the result display
            If StopModFindThread = False Then PrintModResults(Math.Round(CDbl(ImageAppIndex) / TimerInit, 2))

            'Copy the image buffer to the display buffer
            ImageBuffer.Copy(ImageDoubleBuffering((ImageAppIndex Mod 2)))

            ImageAppIndex = ImageAppIndex + 1

        End While

        'Wait for grab to finilise
        Digitizer.GrabWait(DigGrabWaitConstants.M_GRAB_END)


        ' The buffers are freed only after the grab wait above, so no pending grab still writes
        ' into them.
        ImageDoubleBuffering(0).Free()
        ImageDoubleBuffering(1).Free()

        'Set the event to notify that the thread stoped
        AutoEvent.Set()

    End Sub

#End Region


#End Region


End Class
