Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    '
    ' MULTITHREAD
    '
    '
    ' Description: This program demonstrates the use of multiple threads and their
    ' synchronization using ActiveMIL's Threading control events.
    '
    ' Four processing threads run in two pairs (left and right). The top thread of
    ' each pair processes its image and signals the bottom thread. The bottom thread
    ' copies that image and draws on it (or rotates or edge detects its image) and
    ' then signals the top thread back. Each thread displays its iteration count.
    '

#Region "Data and constant declarations"

    ' Image files
    Private Const EXAMPLE_IMAGE As String = "Bird.mim"

    ' Drawing settings
    Private Const DRAW_RADIUS_MAX As Integer = 50
    ''' <summary>
    ''' Five radius values spaced by the step: 0, 10, 20, 30, 40.
    ''' </summary>
    Private Const DRAW_RADIUS_NUMBER As Integer = 5
    Private Const DRAW_RADIUS_STEP As Integer = 10
    ''' <summary>
    ''' All four graphic contexts draw around this same center.
    ''' </summary>
    Private Const DRAW_CENTER_POSX As Integer = 196
    Private Const DRAW_CENTER_POSY As Integer = 180
    ''' <summary>
    ''' This is the number of top-thread iterations between restores of the original image.
    ''' </summary>
    Private Const RESET_FRAME_RATE As Integer = 192

#End Region

#Region "Variables used in these thread procedures"

    ' Local Data to be shared
    Private TopLeftThread As New Thread(AddressOf Me.TopLeftThreadSub)
    Private TopRightThread As New Thread(AddressOf Me.TopRightThreadSub)
    Private BottomLeftThread As New Thread(AddressOf Me.BottomLeftThreadSub)
    Private BottomRightThread As New Thread(AddressOf Me.BottomRightThreadSub)
    ''' <summary>
    ''' Each counter is written only by its own thread and read on the UI thread after the joins.
    ''' </summary>
    Private NumberOfTopLeft As Integer = 0
    Private NumberOfTopRight As Integer = 0
    Private NumberOfBottomLeft As Integer = 0
    Private NumberOfBottomRight As Integer = 0
    ''' <summary>
    ''' These are the integer ids returned by Events.Add, which is the form Wait needs.
    ''' </summary>
    Private EventSendTopLeft As Integer = 0
    Private EventSendTopRight As Integer = 0
    Private EventWaitTopLeft As Integer = 0
    Private EventWaitTopRight As Integer = 0
    Private EventSendTopLeftPtr As IThreadingEvent
    Private EventSendTopRightPtr As IThreadingEvent
    Private EventWaitTopLeftPtr As IThreadingEvent
    Private EventWaitTopRightPtr As IThreadingEvent
    Private LeftRadius As Integer = 0
    Private RightRadius As Integer = 0
    ''' <summary>
    ''' This is an Integer rather than a Boolean so Interlocked.Exchange can set it. 1 means stop,
    ''' and it is never cleared.
    ''' </summary>
    Private KillAllThreads As Integer = 0
    Private ThreadsStillRunning As Boolean = False
    Private UseActiveMILLite As Boolean = True
    Private LockObj As Object = Nothing

#End Region

    Public StepNumber As Integer = 1

#Region "Process sequence"

    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Test for the ActiveMIL-Lite version
            '
            Dim ImageFileName As String
            Dim SystemInformation As Object
            SystemInformation = OwnerSystem.Inquire(SysInquireAndControlConstants.M_SYSTEM_INQUIRE_AND_CONTROL)
            ' When the 4 bit is set in the inquired value, the bottom threads rotate or
            ' edge-detect instead of drawing. The top threads also skip the rectangle.
            If (CInt(SystemInformation) And 4) = 4 Then
                UseActiveMILLite = False
            End If

            ' Allocate the display and the buffers
            '
            ImageFileName = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            ImageOriginal.Load(ImageFileName, False)
            ImageTopLeft.Load(ImageFileName, False)
            ImageTopRight.Load(ImageFileName, False)
            ' The bottom buffers start black. In the drawing path they are overwritten by a copy
            ' of the top image before each draw.
            ImageBottomLeft.Clear(0)
            ImageBottomRight.Clear(0)

            ' Adjust window form
            '
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

            ' This must exist before step 2 starts the threads, because SyncLock on Nothing
            ' throws.
            LockObj = New Object()

            SetDesktopLocation(0, 0)

            lblComment.Text = "This program demonstrates the use of multiple " & _
                              "threads and their synchronization using ActiveMIL's " & _
                              "Threading control events.  " & vbCrLf & _
                              "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            MessageBox.Show(ex.Message & ControlChars.NewLine + ControlChars.NewLine _
                     & "Click <Next> or press <Enter> to end. ", ex.Source)

            ' Zero marks a failed load. The message tells the user the next click ends the
            ' program.
            StepNumber = 0
        End Try
    End Sub

    ''' <summary>
    ''' Step 2 starts the threads, step 3 stops them and shows the counts, and any other step closes
    ''' the form.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2
                ' Next stays disabled while the events are created and the threads started, so the
                ' step cannot advance mid-setup.
                cmdNext.Enabled = False

                EventSendTopLeft = _
                  ActiveMILThreading.Events.Add( _
                    ThrStateConstants.M_NOT_SIGNALED, True)
                ' The interface is kept so the loops can signal without indexing the collection.
                ' Wait still takes the integer id.
                EventSendTopLeftPtr = ActiveMILThreading.Events.Item(EventSendTopLeft)
                EventSendTopRight = _
                  ActiveMILThreading.Events.Add( _
                    ThrStateConstants.M_NOT_SIGNALED, True)
                EventSendTopRightPtr = ActiveMILThreading.Events.Item(EventSendTopRight)

                EventWaitTopLeft = _
                  ActiveMILThreading.Events.Add( _
                    ThrStateConstants.M_NOT_SIGNALED, True)
                EventWaitTopLeftPtr = ActiveMILThreading.Events.Item(EventWaitTopLeft)
                EventWaitTopRight = _
                  ActiveMILThreading.Events.Add( _
                    ThrStateConstants.M_NOT_SIGNALED, True)
                EventWaitTopRightPtr = ActiveMILThreading.Events.Item(EventWaitTopRight)

                ' Apartment state can only be set before Start. Thread objects cannot be restarted
                ' either, so this step must run only once per form.
                TopLeftThread.SetApartmentState(ApartmentState.STA)
                BottomLeftThread.SetApartmentState(ApartmentState.STA)
                TopRightThread.SetApartmentState(ApartmentState.STA)
                BottomRightThread.SetApartmentState(ApartmentState.STA)

                TopLeftThread.Start()
                BottomLeftThread.Start()
                TopRightThread.Start()
                BottomRightThread.Start()

                ' Closing uses this flag to join only threads that were started and not yet
                ' joined.
                ThreadsStillRunning = True

                CType(ActiveMILThreading.Events.Item(EventWaitTopLeft), IThreadingEvent).SetState(ThrStateConstants.M_SIGNALED)
                ' The left pair starts with its top thread, but the right pair starts with its
                ' bottom thread, because BottomRightThreadSub waits on EventSendTopRight. In the
                ' full-library path it edge-detects before the top right thread has processed
                ' anything.
                CType(ActiveMILThreading.Events.Item(EventSendTopRight), IThreadingEvent).SetState(ThrStateConstants.M_SIGNALED)

                lblComment.Text = "Processing done in loops." & vbCrLf & _
                                  "Click <Next> or press <Enter> to stop."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3
                ' Stopping threads process
                '
                Interlocked.Exchange(KillAllThreads, 1)

                ' Join all threads
                '
                TopLeftThread.Join()
                TopRightThread.Join()
                BottomLeftThread.Join()
                BottomRightThread.Join()

                ThreadsStillRunning = False

                ' Events are removed only after every thread has joined, so no thread still waits
                ' on them or signals them.
                ActiveMILThreading.Events.Remove(-1)

                ' Comment
                '
                lblComment.Text = _
                    "Top left iterations done: " + NumberOfTopLeft.ToString() + _
                    ", bottom left iterations done : " + NumberOfBottomLeft.ToString() + vbCrLf + _
                    "Top right iterations done: " + NumberOfTopRight.ToString() + _
                    ", bottom right iterations done: " + NumberOfBottomRight.ToString() + vbCrLf + _
                    "Click <Next> or press <Enter> to end."

            Case Else
                ' Exit this form and return to the calling form
                '
                Close()

        End Select
    End Sub

#End Region

#Region "Processing threads"

    ''' <summary>
    ''' This is the top of the left pair. Each loop it restores, processes and draws on
    ''' ImageTopLeft, then hands the image to BottomLeftThreadSub.
    ''' </summary>
    Private Sub TopLeftThreadSub()
        Dim MyRegion As IRegionOfInterestDouble
        Dim StopCondition As Boolean = False
        Dim GraphicContext As MGraphicContext = Nothing
        MyRegion = Nothing

        ' Pre-allocate and initialize the graphic context if we are using MIL - Lite
        '
        If UseActiveMILLite Then
            ' Set the graphic context according to its controller and set the parameters
            ' according to that image controller.

            SyncLock (LockObj)
                ' LockObj makes the four threads create and configure their graphic contexts one
                ' at a time through the shared Application control.
                GraphicContext = CType(Application.CreateObject("MIL.GraphicContext", True), MGraphicContext)
                GraphicContext.Image = ImageTopLeft

                ' Get a pointer on the graphic context associated drawing region
                '
                MyRegion = GraphicContext.DrawingRegion

                ' Set the drawing region center - the size is changed
                ' at each iteration
                '
                GraphicContext.DrawingRegion.CenterX = DRAW_CENTER_POSX
                GraphicContext.DrawingRegion.CenterY = DRAW_CENTER_POSY
            End SyncLock
        End If

        ' Run the thread, using the Stop condition to decide when to exit
        '
        While Not StopCondition
            ' The top thread runs only after its bottom partner has finished. A pair therefore
            ' never touches ImageTopLeft or LeftRadius at the same time.
            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_EVENT_WAIT, _
                                    EventWaitTopLeft, &H10000000)

            ' Periodically restore the original image
            '
            If NumberOfTopLeft Mod RESET_FRAME_RATE = 0 Then
                ' This runs on iterations 0, 192, 384 and so on. The first pass therefore also
                ' starts from a fresh copy of the original image.
                ImageTopLeft.Copy(ImageOriginal)
            End If

            ImageProcessingTopLeft.Add(True)

            ' Update graphic context that operates on the current output
            ' image buffer
            '
            If UseActiveMILLite And Not GraphicContext Is Nothing And Not GraphicContext Is Nothing Then
                ' This gives radius (n Mod 5) * 10, cycling 0, 10, 20, 30, 40. For n = 7 the
                ' radius is 20 and the rectangle is 40 by 40. It is published with Interlocked
                ' because the bottom thread reads it.
                Interlocked.Exchange(LeftRadius, (NumberOfTopLeft Mod DRAW_RADIUS_NUMBER) * DRAW_RADIUS_STEP)
                MyRegion.SizeX = 2 * LeftRadius
                MyRegion.SizeY = 2 * LeftRadius

                ' Draw a filled rectangle in the image
                '
                GraphicContext.Rectangle(True, 0)
            End If

            NumberOfTopLeft = NumberOfTopLeft + 1
            GCTopLeft.Text(NumberOfTopLeft.ToString())

            If KillAllThreads = 1 Then
                ' The stop condition for these loops will cause them to exit
                '
                StopCondition = True
            End If

            ' Signal the bottom left thread that the top left image is ready
            '
            EventSendTopLeftPtr.SetState(ThrStateConstants.M_SIGNALED)

            ' Make sure we have given other threads a chance to run
            '
            BalanceThreadScheduling()
        End While

        ' Clean up
        '
        If Not GraphicContext Is Nothing Then
            ' Free is called while the reference is still held, then the COM reference is
            ' released. Contexts exist only when UseActiveMILLite was true.
            GraphicContext.Free()
            Marshal.ReleaseComObject(GraphicContext)
        End If
    End Sub

    ''' <summary>
    ''' This is the bottom of the left pair. It runs once per top-left signal, then signals the top
    ''' thread back.
    ''' </summary>
    Private Sub BottomLeftThreadSub()
        Dim MyRegion As IRegionOfInterestDouble
        Dim StopCondition As Boolean = False
        Dim GraphicContext As MGraphicContext = Nothing
        MyRegion = Nothing

        ' Pre-allocate and initialize the graphic context if we are using MIL - Lite
        '
        If UseActiveMILLite Then
            ' Set the graphic context according to its controller and set the parameters
            ' according to that image controller.
            '
            SyncLock (LockObj)
                GraphicContext = CType(Application.CreateObject("MIL.GraphicContext", True), MGraphicContext)
                GraphicContext.Image = ImageBottomLeft
                GraphicContext.ForegroundColor = Convert.ToUInt32(128)
                MyRegion = GraphicContext.DrawingRegion
                MyRegion.CenterX = DRAW_CENTER_POSX
                MyRegion.CenterY = DRAW_CENTER_POSY
            End SyncLock
        End If

        While Not StopCondition
            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_EVENT_WAIT, _
                                    EventSendTopLeft, &H10000000)

            If UseActiveMILLite Then
                If Not GraphicContext Is Nothing And Not MyRegion Is Nothing Then
                    ImageBottomLeft.Copy(ImageTopLeft, ImBandConstants.M_ALL_BANDS)
                    ' LeftRadius is read after the top thread's signal, so the disc shares the
                    ' center and size of the rectangle just drawn on the copied image.
                    MyRegion.SizeX = 2 * LeftRadius
                    MyRegion.SizeY = 2 * LeftRadius
                    GraphicContext.Arc(0, 360, True)
                End If
            Else
                ' Multiplication binds before Mod, so the angle is (n * 5) Mod 360. It steps by 5
                ' degrees and wraps after 72 iterations: n = 73 gives 5.
                ImageProcessingBottomLeft.Rotate(NumberOfBottomLeft * 5 Mod 360, _
                                         ImpInterpolationModeConstants.M_NEAREST_NEIGHBOR, _
                                         ImpOverscanModeConstants.M_OVERSCAN_CLEAR, _
                                         Convert.ToDouble(&H10000000), Convert.ToDouble(&H10000000), _
                                         Convert.ToDouble(&H10000000), Convert.ToDouble(&H10000000))
            End If

            NumberOfBottomLeft = NumberOfBottomLeft + 1
            GCBottomLeft.Text(NumberOfBottomLeft.ToString())

            If KillAllThreads = 1 Then
                ' The stop condition for these loops will cause them to exit
                '
                StopCondition = True
            End If

            ' This signal is sent even on the last iteration. Without it the top thread would stay
            ' blocked in Wait and the Join in step 3 or in Closing would never return.
            EventWaitTopLeftPtr.SetState(ThrStateConstants.M_SIGNALED)

            ' Make sure we have given other threads a chance to run
            '
            BalanceThreadScheduling()
        End While

        ' Clean up
        '
        If Not GraphicContext Is Nothing Then
            GraphicContext.Free()
            Marshal.ReleaseComObject(GraphicContext)
        End If
    End Sub

    ''' <summary>
    ''' This is the top of the right pair. It mirrors TopLeftThreadSub on ImageTopRight and
    ''' RightRadius.
    ''' </summary>
    Private Sub TopRightThreadSub()
        Dim MyRegion As IRegionOfInterestDouble
        Dim StopCondition As Boolean = False
        Dim GraphicContext As MGraphicContext = Nothing
        MyRegion = Nothing

        ' Pre-allocate and initialize the graphic context if we are using MIL - Lite
        '
        If UseActiveMILLite Then
            ' Set the graphic context according to its controller and set the parameters
            ' according to that image controller.
            '
            SyncLock (LockObj)
                GraphicContext = CType(Application.CreateObject("MIL.GraphicContext", True), MGraphicContext)
                GraphicContext.Image = ImageTopRight

                MyRegion = GraphicContext.DrawingRegion
                MyRegion.CenterX = DRAW_CENTER_POSX
                MyRegion.CenterY = DRAW_CENTER_POSY
            End SyncLock
        End If

        While Not StopCondition
            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_EVENT_WAIT, _
                                    EventWaitTopRight, &H10000000)

            If NumberOfTopRight Mod RESET_FRAME_RATE = 0 Then
                ImageTopRight.Copy(ImageOriginal)
            End If

            ImageProcessingTopRight.Add(True)

            ' Update graphic context that operates on the current output
            ' image buffer
            '
            If UseActiveMILLite And Not GraphicContext Is Nothing And Not GraphicContext Is Nothing Then
                Interlocked.Exchange(RightRadius, (NumberOfTopRight Mod DRAW_RADIUS_NUMBER) * DRAW_RADIUS_STEP)
                MyRegion.SizeX = 2 * RightRadius
                MyRegion.SizeY = 2 * RightRadius
                GraphicContext.Rectangle(True, 0)
            End If

            NumberOfTopRight = NumberOfTopRight + 1
            GCTopRight.Text(NumberOfTopRight.ToString())

            If KillAllThreads = 1 Then
                ' The stop condition for these loops will cause them to exit
                '
                StopCondition = True
            End If

            EventSendTopRightPtr.SetState(ThrStateConstants.M_SIGNALED)

            ' Make sure we have given other threads a chance to run
            '
            BalanceThreadScheduling()
        End While

        If Not GraphicContext Is Nothing Then
            GraphicContext.Free()
            Marshal.ReleaseComObject(GraphicContext)
        End If
    End Sub

    ''' <summary>
    ''' This is the bottom of the right pair, and the first thread of that pair to run.
    ''' </summary>
    Private Sub BottomRightThreadSub()
        Dim MyRegion As IRegionOfInterestDouble
        Dim StopCondition As Boolean = False
        Dim GraphicContext As MGraphicContext = Nothing
        MyRegion = Nothing

        ' Pre-allocate and initialize the graphic context if we are using MIL - Lite
        '
        If UseActiveMILLite Then
            ' Set the graphic context according to its controller and set the parameters
            ' according to that image controller.
            '
            SyncLock (LockObj)
                GraphicContext = CType(Application.CreateObject("MIL.GraphicContext", True), MGraphicContext)
                GraphicContext.Image = ImageBottomRight
                GraphicContext.ForegroundColor = Convert.ToUInt32(64)
                MyRegion = GraphicContext.DrawingRegion
                MyRegion.CenterX = DRAW_CENTER_POSX
                MyRegion.CenterY = DRAW_CENTER_POSY
            End SyncLock
        End If

        While Not StopCondition
            ActiveMILThreading.Wait(ThrWaitOptionConstants.M_EVENT_WAIT, _
                                    EventSendTopRight, &H10000000)

            If UseActiveMILLite Then
                If Not GraphicContext Is Nothing And Not MyRegion Is Nothing Then
                    ImageBottomRight.Copy(ImageTopRight, ImBandConstants.M_ALL_BANDS)
                    MyRegion.SizeX = 2 * RightRadius
                    MyRegion.SizeY = 2 * RightRadius
                    GraphicContext.Arc(0, 360, True)
                End If
            Else
                ImageProcessingBottomRight.EdgeDetect(True, True, 0, ImpOverscanModeConstants.M_OVERSCAN_ENABLE)
            End If

            NumberOfBottomRight = NumberOfBottomRight + 1
            GCBottomRight.Text(NumberOfBottomRight.ToString())

            If KillAllThreads = 1 Then
                ' The stop condition for these loops will cause them to exit
                '
                StopCondition = True
            End If

            ' The partner is signalled after the stop check, so a partner still waiting wakes once
            ' more, sees KillAllThreads and exits too.
            EventWaitTopRightPtr.SetState(ThrStateConstants.M_SIGNALED)

            ' Make sure we have given other threads a chance to run
            '
            BalanceThreadScheduling()
        End While

        ' Clean up
        '
        If Not GraphicContext Is Nothing Then
            GraphicContext.Free()
            Marshal.ReleaseComObject(GraphicContext)
        End If
    End Sub

    Private Sub BalanceThreadScheduling()
        ' Zero is passed to Sleep so that any other ready thread of the
        ' same priority can run now.
        '
        Thread.Sleep(0)
    End Sub

#End Region

#Region "cleanup"

    ''' <summary>
    ''' The worker threads use the form's image and graphic controls, so they are stopped and joined
    ''' before the form goes away.
    ''' </summary>
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stop the threads before the form closes.
        '
        If ThreadsStillRunning Then
            ' Stopping threads process
            '
            Interlocked.Exchange(KillAllThreads, 1)

            ' Join all threads
            '
            TopLeftThread.Join()
            TopRightThread.Join()
            BottomLeftThread.Join()
            BottomRightThread.Join()
        End If
    End Sub

#End Region

End Class
