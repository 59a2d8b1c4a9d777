Option Strict Off
Option Explicit On 
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Matrox.ActiveMIL

Public Class frmExample

    Const EXAMPLE_IMAGE As String = "Board.mim"

    Public StepNumber As Int32 = 1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Entry point"
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

#End Region

    ' Preform the first step of the example at load-time.
    '------------------------------------------------------------
    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure during setup sets StepNumber to 0 instead of 1.
        Try
            If System1.NumberOfDigitizers > 0 Then

                ' Allocate an unique buffer from cameras frame grabber.
                Digitizer.Allocate()

                ' Set buffer size to camera size.
                ImageBuffer.SizeX = Digitizer.SizeX
                ImageBuffer.SizeY = Digitizer.SizeY
                ImageBuffer.NumberOfBands = Digitizer.NumberOfBands

                ' Allow image to grab.
                ImageBuffer.CanGrab = True

                ' Allocate image buffer.
                ImageBuffer.Allocate()
                ImageBuffer.Clear()
            Else
                ' No frame grabbers detected. We can not do a live acquisition.
                Dim ImageFileName As String
                ImageFileName = Application.ActiveMILImagesPath + EXAMPLE_IMAGE
                ' The folder and file name are joined without a separator, so ActiveMILImagesPath
                ' must end with one.
                ImageBuffer.Load(ImageFileName, True)
            End If

            ' Display helper text.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)
            SetDesktopLocation(0, 0)

            ' Only the frame grabber branch allocates the digitizer, so the stored image is never
            ' grabbed over.
            If Digitizer.IsAllocated Then
                ' Grab image if digitizer is allocated.
                Digitizer.GrabContinuous()
            End If

            ' Draw geometric data in display overlay.
            OverlayDraw()

            lblComment.Text = "Displaying an image with overlay annotations." + vbCrLf + _
                                "Click <Next> or press <Enter> to continue."

        Catch ex As System.Exception
            MessageBox.Show(ex.Message + vbCrLf + vbCrLf + _
                            "Click <Next> or press <Enter> to end. ", ex.Source)

            ' Don't present the example when a crash occurs
            StepNumber = 0
        End Try
    End Sub

    ' Handle the steps of the example upon button click/Enter key.
    '------------------------------------------------------------
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2
                cmdNext.Enabled = False
                If System1.NumberOfDigitizers > 0 Then
                    ' Halting ends the continuous grab, and the last grabbed frame stays on
                    ' display. Without a frame grabber, step 2 closes the form instead.
                    Digitizer.Halt()
                    lblComment.Text = "Displaying the last grabbed image." + vbCrLf + _
                                        "Click <Next> or press <Enter> to end."
                Else
                    Me.Close()
                End If
                cmdNext.Enabled = True
                cmdNext.Focus()
            ' Any step other than 2 closes the form.
            Case Else
                Me.Close()
        End Select
    End Sub

    Private Sub OverlayDraw()
        ' Clear the overlay
        Display.ClearOverlay(ActiveMILDefaultConstants.M_DEFAULT)
        ' The overlay stays hidden while both graphic contexts draw and is shown again once they
        ' are done.
        Display.OverlayVisible = False

        Dim OverlayWidth, OverlayHeight As Integer
        OverlayWidth = Display.OverlayImage.SizeX
        OverlayHeight = Display.OverlayImage.SizeY

        ' Draw ActiveMIL text (left) and rectangle
        With GraphicContextLeft
            ' Offset GraphicContext's drawing region for a new Drawing.
            .DrawingRegion.CenterX = Convert.ToInt32(OverlayWidth / 4)
            ' Left annotations centre on the first quarter point of the overlay. A 640x480 overlay
            ' gives 160, 120; the right context uses 480, 120.
            .DrawingRegion.CenterY = Convert.ToInt32(OverlayHeight / 4)
            .Text("ActiveMIL Overlay")
            ' The centre moves 2 pixels left after the text is drawn, so the rectangle is not
            ' centred exactly on the text.
            .DrawingRegion.CenterX = Convert.ToInt32(OverlayWidth / 4 - 2)
            ' Draw a rectangle.
            .Rectangle(False, 0)
        End With

        ' Draw ActiveMIL text (right) and rectangle
        With GraphicContextRight
            ' Offset GraphicContext's drawing region for a new Drawing.
            .DrawingRegion.CenterX = Convert.ToInt32(OverlayWidth * 3 / 4)
            .DrawingRegion.CenterY = Convert.ToInt32(OverlayHeight / 4)
            .Text("ActiveMIL Overlay")
            .DrawingRegion.CenterX = Convert.ToInt32(OverlayWidth * 3 / 4 - 2)
            ' Draw a rectangle.
            .Rectangle(False, 0)
        End With

        Display.OverlayVisible = True


        ' In case drawing on the overlay GDI should be used, first the(IImage) must be enabled
        ' for GDI content and released from the graphical device interface (GDI) after drawing is completed.


        Dim overlayImage As IImage = Display.OverlayImage

        Dim isGDIEnabledOnOverlayImage As Boolean = True
        Try
            ' If this call throws, the overlay cannot take GDI drawing and the GDI annotations are
            ' skipped; the ActiveMIL text and rectangles above are still shown.
            overlayImage.Control(CType(9000, ImInquireAndControlConstants), ActiveMILDefaultConstants.M_DEFAULT)
        Catch ex As Exception
            ' Overlay Image could be of wrong type 
            isGDIEnabledOnOverlayImage = False
        End Try

        If isGDIEnabledOnOverlayImage Then


            ' Draw System.Drawing[GDI] geometry annotations.
            ' Get GDI surface inside the overlay buffer.
            Dim ptr As New IntPtr(CLng(overlayImage.Inquire(CType(9002, ImInquireAndControlConstants))))

            Dim overlayGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromHdc(ptr)
            Dim pen As New System.Drawing.Pen(System.Drawing.Color.Blue)
            ' Draw horizontal cross section 
            overlayGraphics.DrawLine(pen, 0, CInt(OverlayHeight / 2), OverlayWidth, CInt(OverlayHeight / 2))
            ' Draw vertical cross section 
            overlayGraphics.DrawLine(pen, CInt(OverlayWidth / 2), 0, CInt(OverlayWidth / 2), OverlayHeight)

            ' Get text extent
            Dim BrushLeft As New System.Drawing.SolidBrush(System.Drawing.Color.Red)
            Dim BrushRight As New System.Drawing.SolidBrush(System.Drawing.Color.Yellow)
            Dim font As New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 10, System.Drawing.FontStyle.Bold)
            ' The measured size centres the text on the quarter points. With a 640x480 overlay and
            ' text 100x16, the left string starts at 160 - 50 = 110, 360 - 8 = 352.
            Dim sizeF As System.Drawing.SizeF = overlayGraphics.MeasureString("GDI Overlay Text", font)
            ' Render left and right overlay text
            overlayGraphics.DrawString("GDI Overlay Text", font, BrushLeft, CInt(OverlayWidth / 4 - sizeF.Width / 2), CInt(OverlayHeight * 3 / 4 - sizeF.Height / 2))
            overlayGraphics.DrawString("GDI Overlay Text", font, BrushRight, CInt(OverlayWidth * 3 / 4 - sizeF.Width / 2), CInt(OverlayHeight * 3 / 4 - sizeF.Height / 2))

            ' Release GDI Graphics object
            BrushRight.Dispose()
            BrushLeft.Dispose()
            font.Dispose()
            pen.Dispose()
            ' The Graphics object wraps the overlay's device context, so it is disposed before the
            ' surface is handed back with the next call.
            overlayGraphics.Dispose()

            ' release the GDI surface to Imaging. 
            overlayImage.Control(CType(9001, ImInquireAndControlConstants), ActiveMILDefaultConstants.M_DEFAULT)
            overlayImage.Modified(1, -1, -1, -1, -1)
        End If

        overlayImage = Nothing


    End Sub

End Class
