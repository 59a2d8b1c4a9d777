' Shows a Windows form that hosts an ActiveMIL display, draws a framed welcome message into an
' image buffer and, when a digitizer exists, grabs live video into it. The load handler creates
' the MIL objects and links the display and graphic context to the image. It also sizes the form
' around the image. The Start menu allocates the image, draws, grabs, then frees it again, so it
' can be clicked repeatedly. Closing frees whatever is still allocated.
Imports Matrox.ActiveMIL

Public Class MDisplayWindow
    Public StepNumber As Integer = 1
    ''' <summary>
    ''' These objects are all created from the application object at load and shared by every
    ''' handler in the form.
    ''' </summary>
    Private ActiveMILApplication As MApplication
    Private ActiveMILSystem As MSystem
    Private ActiveMILDisplay As MDisplay
    Private ActiveMILDigitizer As MDigitizer
    Private ActiveMILImage As MImage
    Private ActiveMILGraphicContext As MGraphicContext

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MDisplayWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ImageWidth As Integer
        Dim ImageHeight As Integer

        Me.SetDesktopLocation(0, 0)

        ' Allocate the application, system, display, digitizer and buffer objects. 
        ' Let the program automatically select the system's digitizer format 
        ' to avoid wasting time selecting the appropriate DCF ouside the program.
        ActiveMILApplication = CreateObject("MIL.Application")

        ActiveMILSystem = ActiveMILApplication.CreateObject("MIL.System", False)
        ActiveMILDigitizer = ActiveMILApplication.CreateObject("MIL.Digitizer", False)
        ActiveMILImage = ActiveMILApplication.CreateObject("MIL.Image", False)
        ActiveMILDisplay = ActiveMILApplication.CreateObject("MIL.Display", False)
        ActiveMILGraphicContext = ActiveMILApplication.CreateObject("MIL.GraphicContext", False)

        ' Don't allocate the digitizer automatically to speed up the allocation process.
        ActiveMILSystem.AutomaticAllocation = True
        ActiveMILDisplay.AutomaticAllocation = True
        ActiveMILGraphicContext.AutomaticAllocation = True
        ' The digitizer is allocated by hand only when the system has one, and the image is
        ' allocated later, after its size and band count are copied from the digitizer.
        ActiveMILDigitizer.AutomaticAllocation = False
        ActiveMILImage.AutomaticAllocation = False

        ActiveMILDisplay.Image = ActiveMILImage
        ActiveMILGraphicContext.Image = ActiveMILImage

        ActiveMILDisplay.DisplayType = CType(1, DispDisplayTypeConstants)
        ' Passing the form's window handle makes the display render inside this form.
        ActiveMILDisplay.UserWindow = Me.Handle.ToInt32

        ' If not allocated, then allocate the system.
        If Not (ActiveMILSystem.IsAllocated) Then ActiveMILSystem.Allocate()

        ' With no digitizer, the image keeps whatever size it already has.
        If (ActiveMILSystem.NumberOfDigitizers > 0) Then
            ActiveMILDigitizer.Image = ActiveMILImage

            If Not (ActiveMILDigitizer.IsAllocated) Then ActiveMILDigitizer.Allocate()

            ActiveMILImage.SizeX = ActiveMILDigitizer.SizeX
            ActiveMILImage.SizeY = ActiveMILDigitizer.SizeY
            ActiveMILImage.NumberOfBands = ActiveMILDigitizer.NumberOfBands
        End If

        ImageWidth = ActiveMILImage.SizeX
        ImageHeight = ActiveMILImage.SizeY

        ' The outer size minus the client size is the border and title thickness. For example,
        ' with outer width 816, client width 800 and image width 640, the new width is 16 + 640 =
        ' 656.
        Me.Width = (Me.Width - Me.ClientSize.Width) + ImageWidth
        Me.Height = (Me.Height - Me.ClientSize.Height) + ImageHeight
    End Sub

    Private Sub StartMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartMenu.Click
        ActiveMILImage.CanDisplay = True
        ActiveMILImage.CanProcess = False

        If (ActiveMILSystem.NumberOfDigitizers > 0) Then
            ActiveMILImage.CanGrab = True
        End If

        ' The image is allocated only after its display and grab attributes are set.
        ActiveMILImage.Allocate()
        ActiveMILImage.Clear(0)
        DrawWelcomingMessage()
        MessageBox.Show("Welcome to ActiveMIL!!! was printed", "MDisplayWindow")

        If (ActiveMILSystem.NumberOfDigitizers > 0) Then
            ' The grab keeps running while the modal message box is open and is halted once it is
            ' dismissed.
            ActiveMILDigitizer.GrabContinuous()
            MessageBox.Show("Continuous grab in progress", "MDisplayWindow")
            ActiveMILDigitizer.Halt()
        End If

        ActiveMILImage.Clear(0)

        ' Freeing here lets the next Start click allocate the image again.
        ActiveMILImage.Free()
    End Sub


    Private Sub DrawWelcomingMessage()
        Dim ImageWidth As Long = ActiveMILImage.SizeX
        Dim ImageHeight As Long = ActiveMILImage.SizeY

        ActiveMILGraphicContext.Font = CType(3, GraFontConstants)
        With ActiveMILGraphicContext
            ' The "/" operator yields a Double, and Convert.ToInt32 rounds halves to even, so a
            ' width of 641 gives a center of 320.
            .DrawingRegion.CenterX = Convert.ToInt32(ImageWidth / 2)
            .DrawingRegion.CenterY = Convert.ToInt32(ImageHeight / 2)
            ' The three rectangles share one center. Each is 40 narrower and 40 shorter than the
            ' last (490x180, 450x140, 410x100), which leaves 20-pixel gaps on every side.
            .DrawingRegion.SizeX = &H1EA
            .DrawingRegion.SizeY = &HB4
            .Rectangle(False, Nothing)
            .DrawingRegion.CenterX = Convert.ToInt32(ImageWidth / 2)
            .DrawingRegion.CenterY = Convert.ToInt32(ImageHeight / 2)
            .DrawingRegion.SizeX = 450
            .DrawingRegion.SizeY = 140
            .Rectangle(False, Nothing)
            .DrawingRegion.CenterX = Convert.ToInt32(ImageWidth / 2)
            .DrawingRegion.CenterY = Convert.ToInt32(ImageHeight / 2)
            .DrawingRegion.SizeX = 410
            .DrawingRegion.SizeY = 100
            .Rectangle(False, Nothing)

            ' The text starts 20 right and 35 down from the start of the innermost region.
            .DrawingRegion.StartX = (.DrawingRegion.StartX + 20)
            .DrawingRegion.StartY = (.DrawingRegion.StartY + 35)
            .Text("Welcome to ActiveMIL!!!")
        End With
    End Sub

    ''' <summary>
    ''' The graphic context and display are freed before the image and system they use. Each object
    ''' is checked first because the digitizer or image may not be allocated.
    ''' </summary>
    Private Sub MDisplayWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If ActiveMILGraphicContext.IsAllocated Then ActiveMILGraphicContext.Free()
        If ActiveMILDisplay.IsAllocated Then ActiveMILDisplay.Free()
        If ActiveMILDigitizer.IsAllocated Then ActiveMILDigitizer.Free()
        If ActiveMILImage.IsAllocated Then ActiveMILImage.Free()
        If ActiveMILSystem.IsAllocated Then ActiveMILSystem.Free()
    End Sub
End Class
