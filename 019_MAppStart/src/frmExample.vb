Option Strict Off
Option Explicit On 

Imports Matrox.ActiveMIL
Imports AxMatrox.ActiveMIL

Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at 1 to match the designer text "Step 1:".
    ''' </summary>
    Public StepNumber As Integer = 1

    'We need an Application level variable in order to exit the application.
    'When you click on cmdNext in frmExample then the ExitApp variable is set to true.
    Public ExitApp As Integer = 0

    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' If any step throws, the message box is shown and the Idle handler is still attached.
    ''' </summary>
    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Set the size of the display and form to accomodate the actual image.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer)

            'Set the location of the form to the origin of the screen.
            SetDesktopLocation(0, 0)

            'Clear the buffer to black.
            ImageBuffer.Clear()

            'Write a label with graphic background.
            GraphicContext.Text("Welcome to ActiveMIL !")

            'Draw a few boxes with graphic background.
            With BoxGraphicContext.DrawingRegion
                ' Mode is set only here; the later regions keep it.
                .Mode = RoiModeConstants.M_RECTANGLE
                ' Each later box is inset 20 pixels on every side: 21..480, then 41..460, then
                ' 61..440.
                .StartX = 21
                .StartY = 151
                .EndX = 480
                .EndY = 340
            End With
            BoxGraphicContext.Rectangle()

            With BoxGraphicContext.DrawingRegion
                .StartX = 41
                .StartY = 171
                .EndX = 460
                .EndY = 320
            End With
            BoxGraphicContext.Rectangle()

            With BoxGraphicContext.DrawingRegion
                .StartX = 61
                .StartY = 191
                .EndX = 440
                .EndY = 300
            End With
            BoxGraphicContext.Rectangle()

            lblComment.Text = "Welcome to ActiveMIL was printed.  " & vbCrLf & "Click <Next> or press <Enter> to end.  "

        Catch exp As Exception
            System.Windows.Forms.MessageBox.Show(exp.Message & vbCrLf & vbCrLf & "Click <Next> or press <Enter> to end. ", exp.Source)
        Finally
            ' Attached last, and removed in Dispose.
            AddHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
        End Try

    End Sub

    ''' <summary>
    ''' The click only sets the flag. Close runs on the next Idle event.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'Set ExitApp to true.
        'We can`t exit the application unless the module responds to a timing
        'or loop function, as we are currently located in the "click" function
        'of the command button.
        ExitApp = 1
    End Sub

    ''' <summary>
    ''' Idle fires once the message queue is empty, so Close is not called from inside the button's
    ''' click handler.
    ''' </summary>
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As EventArgs)
        'If ExitApp is set to true then exit.
        If ExitApp = 1 Then
            Close()
        End If
    End Sub

End Class
