Option Explicit On 

Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

#Region " MImageDeinterlace Example Description "
' File: frmExample.vb
'
' Synopsis: This program shows how to deinterlace images using the
'           MIM functions. Deinterlacing is the process of converting
'           two half images into one full image.
'
'           Step 1  : This step illustrates the deinterlacing of
'                     the image using the MimDeinterlace() function.
'           Step 2  : Obtain a live grab with the normal interlaced 
'                     camera.
'           Step 3  : Deinterlace the live capture on a buffer 
'                     using the MimDeinterlace() function.
'
#End Region

Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

#Region " Example Variables "
    Private ImagePath As String = ""
    Const IMAGE_FILE As String = "InterlacedBird.mim"
    '************************************************
    '* Motion detection settings
    '************************************************
    Const MOTION_DETECT_NUM_FRAMES As Integer = 3
    Const MOTION_DETECT_THRESHOLD As Integer = 20
    '************************************************
    '* Grab settings
    '************************************************
    Const NUM_GRAB_IMAGES As Integer = 4
#End Region

    ' The step number being executed.
    Public StepNumber As Integer = 1

#Region " Grab Related Variables"
    Dim GrabThread As System.Threading.Thread
    ''' <summary>
    ''' 1 means no grab thread is running. The closing handler relies on this to skip the Join. It
    ''' is an Integer so it can be passed to Interlocked.Exchange.
    ''' </summary>
    Dim StopGrabThread As Integer = 1
    ''' <summary>
    ''' VB arrays are declared by upper bound, so this holds NUM_GRAB_IMAGES entries.
    ''' </summary>
    Dim GrabImages(NUM_GRAB_IMAGES - 1) As Matrox.ActiveMIL.IImage
    Dim PreviousImages(MOTION_DETECT_NUM_FRAMES - 1) As Matrox.ActiveMIL.IImage
    Dim CurrentGrabIndex As Integer = 0
    Dim NextGrabIndex As Integer = 1
    Dim GrabDeinterlaceMethod As ImpDeinterlaceTypeConstants = ImpDeinterlaceTypeConstants.impDeinterlaceDiscard
#End Region

#Region " Application defined subroutines "

    '**************************************************************************
    '**************************************************************************
    '*   SUBROUTINE  :   MImageDeinterlace_Load
    '*   PURPOSE     :
    '*       This subroutine is invoked when the application first loads.
    '*       All parameters are initialized and objects are allocated.
    '*
    '**************************************************************************
    '**************************************************************************
    Private Sub MImageDeinterlace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '************************************************
        '* Standard preliminary form settings.
        '************************************************
        Try
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

            ImagePath = AxMApplication1.ActiveMILImagesPath

            '************************************************
            '* Load grab source image
            '************************************************
            SourceImage.Load(ImagePath + IMAGE_FILE, True)
            DisplayImage.Load(ImagePath + IMAGE_FILE, True)

            '************************************************
            '* Set the form size according to image size.
            '************************************************
            ExampleHelpers.AdjustFormFromImage(Me, DisplayImage, "", 1.0, 1.0)

            Me.SetDesktopLocation(0, 0)

            lblComment.Text = "This image has been grabbed using an interlaced camera." + ControlChars.NewLine + _
                              "Click <Next> or press <Enter> to continue."

        Catch ex As Exception

            MessageBox.Show(ex.Message + ControlChars.NewLine + ControlChars.NewLine + _
                              "Click <Next> or press <Enter> to end. ", ex.Source)
            Me.StepNumber = 0
        End Try
    End Sub


    '**************************************************************************
    '**************************************************************************
    '*   SUBROUTINE  : cmdNext_Click
    '*   INPUT       : sender - object calling this function: not used.
    '*                 e      - events associated with button click: not used.
    '*   OUTPUT      : none
    '*   PURPOSE     :
    '*       This subroutine is invoked when buttons are pressed. It
    '*       determines where and how to get the next image and makes
    '*       appropriate calls to the processing functions.
    '*
    '**************************************************************************
    '**************************************************************************
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ExampleHelpers.AdjustStepNumber(Me)

        Try
            Select Case Me.StepNumber

                Case 2 :
                    '************************************************
                    '* Deinterlace image
                    '************************************************
                    cmdNext.Enabled = False
                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceDiscard
                    ImageProcessing.Deinterlace()
                    lblComment.Text = "The image has been deinterlaced using the impDeinterlaceDiscard algorithm." + ControlChars.NewLine + _
                                      "Click <Next> or press <Enter> to continue."
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 3 :
                    '************************************************
                    '* Grab normal live image
                    '************************************************
                    cmdNext.Enabled = False
                    ' Without a digitizer the example ends here. No grab thread has been started,
                    ' so closing does not wait on one.
                    If OwnerSystem.NumberOfDigitizers > 0 Then
                        Digitizer.Allocate()
                        ExampleHelpers.AdjustFormFromDigSize(Me, Digitizer, DisplayImage)
                        Digitizer.GrabContinuous()

                        lblComment.Text = "Normal live grab is displayed." + ControlChars.NewLine + _
                                          "Click <Next> or press <Enter> to continue."
                    Else
                        Me.Close()
                    End If
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 4 :
                    cmdNext.Enabled = False

                    '************************************************
                    '* Grab deinterlaced live image
                    '************************************************

                    Digitizer.Halt()

                    '************************************************
                    '* Allocate grab buffers and initialize
                    '************************************************
                    Dim I As Integer
                    ' Each buffer copies the digitizer's size and band count so a grab fills it
                    ' exactly. CanGrab lets the digitizer write to it, and CanProcess lets the
                    ' deinterlace read it.
                    For I = 0 To NUM_GRAB_IMAGES - 1

                        GrabImages(I) = AxMApplication1.CreateObject("MIL.Image", False)

                        '************************************************
                        '* Copy image parameters from display buffer
                        '************************************************
                        GrabImages(I).SizeX = Digitizer.SizeX
                        GrabImages(I).SizeY = Digitizer.SizeY
                        GrabImages(I).NumberOfBands = Digitizer.NumberOfBands
                        GrabImages(I).CanGrab = True
                        GrabImages(I).CanProcess = True
                        GrabImages(I).Allocate()
                    Next

                    '************************************************
                    '* Set up for grabbing
                    '* Note: grab mode is set to non-asynchronous
                    '* mode. We'll do everything manually in a separate
                    '* thread.
                    '************************************************
                    Digitizer.GrabMode = DigGrabModeConstants.digSynchronous

                    ' The digitizer grabs into whatever buffer Digitizer.Image points at, so it
                    ' must be set before each Grab.
                    Digitizer.Image = GrabImages(0)
                    ' Fills buffer 0 before the thread starts, so CurrentGrabIndex = 0 already
                    ' holds a frame on the first pass.
                    Digitizer.Grab()

                    ' Cleared before the thread starts so the loop runs. It also tells the closing
                    ' handler that a Join is needed.
                    StopGrabThread = 0
                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = GrabDeinterlaceMethod
                    ' Motion-detection settings apply only to the motion-based types. With the
                    ' default impDeinterlaceDiscard this block is skipped.
                    If ((GrabDeinterlaceMethod = ImpDeinterlaceTypeConstants.impDeinterlaceMotionComp) Or _
                        (GrabDeinterlaceMethod = ImpDeinterlaceTypeConstants.impDeinterlaceMotionDiscard)) Then
                        ImageProcessing.DeinterlaceParameters.MotionDetection.NumberOfFrames = MOTION_DETECT_NUM_FRAMES
                        ImageProcessing.DeinterlaceParameters.MotionDetection.Threshold = MOTION_DETECT_THRESHOLD
                        ImageProcessing.DeinterlaceParameters.MotionDetection.Output = -9997
                    End If

                    GrabThread = New System.Threading.Thread(AddressOf GrabThreadSub)
                    ' The thread drives the ActiveX controls, so it is given a single-threaded
                    ' apartment. This must be set before Start.
                    GrabThread.SetApartmentState(System.Threading.ApartmentState.STA)
                    GrabThread.Start()

                    lblComment.Text = "Deinterlaced live grab is displayed." + ControlChars.NewLine + _
                                      "Click <Next> or press <Enter> to stop."
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 5 :
                    cmdNext.Enabled = False
                    lblComment.Text = "Waiting for thread to end..."
                    ' Join blocks the UI thread, so the label is repainted now rather than after
                    ' the thread ends.
                    lblComment.Update()

                    ' Interlocked.Exchange publishes the stop flag to the grab thread. The loop
                    ' tests it only at the top, so Join waits for the grab and deinterlace in
                    ' progress to finish.
                    System.Threading.Interlocked.Exchange(StopGrabThread, 1)
                    GrabThread.Join()

                    lblComment.Text = "Last deinterlaced image displayed." + ControlChars.NewLine + _
                                      "Click <Next> or press <Enter> to end."
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case Else
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
            Me.StepNumber = -1
            lblComment.Text = "Click <Next> or press <Enter> to end."
            cmdNext.Enabled = True
            cmdNext.Focus()
        End Try
    End Sub

    '**************************************************************************
    '**************************************************************************
    '*   SUBROUTINE  :   GrabThreadSub
    '*   INPUT       :   none
    '*   OUTPUT      :   none
    '*   PURPOSE     :
    '*       Grab thread to grab and deinterlace images
    '*
    '**************************************************************************
    '**************************************************************************
    Private Sub GrabThreadSub()
        While StopGrabThread <> 1
            ' Grab is synchronous, so this buffer is filled on return. The deinterlace below then
            ' works on CurrentGrabIndex, the buffer from the previous pass. NextGrabIndex is
            ' outside the motion window while NUM_GRAB_IMAGES exceeds MOTION_DETECT_NUM_FRAMES.
            Digitizer.Image = GrabImages(NextGrabIndex)
            Digitizer.Grab()

            ' Types without motion detection need only the last completed frame.
            If ((GrabDeinterlaceMethod <> ImpDeinterlaceTypeConstants.impDeinterlaceMotionComp) And _
                (GrabDeinterlaceMethod <> ImpDeinterlaceTypeConstants.impDeinterlaceMotionDiscard)) Then
                '************************************************
                '* doing a deinterlace that doesn't require 
                '* motion detection
                '************************************************

                ImageProcessing.Source1 = GrabImages(CurrentGrabIndex)
                ImageProcessing.Deinterlace()
            Else
                '************************************************
                '* doing a deinterlace that requires 
                '* motion detection
                '************************************************

                Dim I As Integer
                For I = 0 To (MOTION_DETECT_NUM_FRAMES - 1)
                    Dim TmpIndex As Integer
                    ' Ring-buffer window ending at CurrentGrabIndex, oldest first. With
                    ' CurrentGrabIndex = 1 and 3 frames: I=0 gives -1, wrapped to 3; I=1 gives 0;
                    ' I=2 gives 1. A single wrap is enough as long as MOTION_DETECT_NUM_FRAMES is
                    ' no more than NUM_GRAB_IMAGES + 1.
                    TmpIndex = CurrentGrabIndex - MOTION_DETECT_NUM_FRAMES + I + 1
                    If (TmpIndex < 0) Then
                        TmpIndex += NUM_GRAB_IMAGES
                    End If

                    '************************************************
                    '* note that the array of Grabimages go from the
                    '* "oldest" image to the image currently grabbing.
                    '* This means the last image is at CurrentGrabIndex
                    '************************************************
                    PreviousImages(I) = GrabImages(TmpIndex)
                Next

                ' The array runs from oldest to newest, with the newest being the buffer at
                ' CurrentGrabIndex.
                ImageProcessing.Deinterlace(PreviousImages)
            End If

            CurrentGrabIndex = NextGrabIndex
            ' CurrentGrabIndex always trails NextGrabIndex by one slot. With 4 buffers, Next
            ' cycles 1, 2, 3, 0, ...
            NextGrabIndex = (NextGrabIndex + 1) Mod NUM_GRAB_IMAGES
        End While
    End Sub

    '**************************************************************************
    '**************************************************************************
    '*   SUBROUTINE  : frmExample_Closing
    '**************************************************************************
    '**************************************************************************
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Stops the grab thread if the form is closed while live deinterlacing runs. Without this,
        ' the thread would keep using the controls while the form shuts down.
        If StopGrabThread = 0 Then
            cmdNext.Enabled = False
            lblComment.Text = "Waiting for thread to end..."
            lblComment.Update()

            System.Threading.Interlocked.Exchange(StopGrabThread, 1)
            GrabThread.Join()
        End If
    End Sub

#End Region

End Class
