Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Code for the MDisplayWindowLeveling Example "
    Private Const EXAMPLE_IMAGE As String = "ArmsMono10bit.mim"
    Private Const DRAW_LUT_SHAPE As Boolean = True

    Private SliderMaxPosition As Integer = 0
    Private SliderMinPosition As Integer = 0
    Private SliderVerticalPosition As Integer = 0
    Private ImageMax As Integer = 0
    Private DisplayMax As Integer = 0

    Private XStep As Double
    Private YStep As Double

    Public StepNumber As Integer = 1


    ''' <summary>
    ''' Application's main procedure.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    ''' <summary>
    ''' Load the first image, find the maximum gray level, compute the 
    ''' displaymax, adjust the form size, allocate and initialize the 
    ''' LUT, then start the interactive window-leveling example.
    ''' </summary>
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Load one image from disk into 2 different buffers
            Dim sImageFilename As String = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            ImageBuffer.Load(sImageFilename, True)
            ' ImageOriginal stays free of overlays and serves as the clean copy for restoring
            ' ImageBuffer.
            ImageOriginal.Load(sImageFilename, True)
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)
            ' The helper sizes the form to the display only: the LUT Shape sliders go below it.
            LutShape.Top = Display.Bottom + 8
            Height += LutShape.Height + 8
            SetDesktopLocation(0, 0)

            ' Find the maximum gray value in the image
            ImageProcessing.FindExtremes(False, True)
            ImageMax = Convert.ToInt32(ImageProcessing.Results.Item(1))

            'Change the image's maximum pixel value
            ImageBuffer.MaximumPixelValue = ImageMax

            ' Find the maxdisplaylevel (2^buffer_depth - 1)
            DisplayMax = Convert.ToInt32(Math.Pow(2, Display.DataDepth) - 1)

            'Allocate and initialize the display's LUT
            Display.Free()
            With Display.LUT
                ' One entry for each gray level from 0 to ImageMax.
                .Size = ImageMax + 1
                .DataType = LUTDataTypeConstants.eLUTDataTypeUnsigned
                ' The LUT outputs up to DisplayMax, which needs 16-bit entries once the display is
                ' deeper than 8 bits.
                If Display.DataDepth > 8 Then
                    .DataDepth = 16
                Else
                    .DataDepth = 8
                End If
                .MaximumPixelValue = DisplayMax
                .NumberOfBands = 1
            End With
            Display.Allocate()

            'Display the minimum part of the LUT
            'This part of the LUT will be in the form of a step-0 slope
            Display.LUT.GenerateRamp(0, 0, ImageMax, DisplayMax)

            'Enable the display's LUT
            Display.LUTEnabled = True

            'Display the image
            Display.Image = ImageBuffer

            'Set progress slider ranges
            tbrMaximum.SetRange(0, ImageMax)
            tbrMinimum.SetRange(0, ImageMax)
            tbrVertical.SetRange(0, DisplayMax)

            'Set the progress slider values
            tbrMaximum.Value = tbrMaximum.Maximum
            ' These values describe the same full ramp that the display LUT was just given: min 0,
            ' max ImageMax, output DisplayMax.
            tbrMinimum.Value = 0
            tbrVertical.Value = DisplayMax

            'Disable the progress sliders
            tbrMaximum.Enabled = False
            tbrMinimum.Enabled = False
            tbrVertical.Enabled = False

            'Calculate step values
            XStep = ImageBuffer.SizeX / ImageMax
            ' Output axis scale: DisplayMax is drawn a quarter of the image width tall. With SizeX
            ' 640 and DisplayMax 255, YStep is about 0.63 px per level, so the curve is 160 px
            ' high.
            YStep = ImageBuffer.SizeX / 4 / DisplayMax

            'Draw LUT shape
            With GCMaximum
                .ForegroundColor = System.Drawing.ColorTranslator.FromOle(ImageMax)
                With .DrawingRegion
                    ' The starting segments match those slider values. The flat bottom segment has
                    ' zero length, and the rise covers the full width up to DisplayMax * YStep
                    ' above the baseline.
                    .StartX = 0
                    ' SizeY - 2 is the baseline row for output 0, and every y below is measured up
                    ' from it.
                    .StartY = ImageBuffer.SizeY - 2
                    .EndX = 0
                    .EndY = ImageBuffer.SizeY - 2
                End With
            End With

            With GCMinimum
                .ForegroundColor = System.Drawing.ColorTranslator.FromOle(ImageMax)
                With .DrawingRegion
                    .StartX = 0
                    .StartY = ImageBuffer.SizeY - 2
                    .EndX = ImageBuffer.SizeX - 1
                    .EndY = Convert.ToInt32((ImageBuffer.SizeY - 2) - (DisplayMax * YStep))
                End With
            End With

            With GCSlope
                .ForegroundColor = System.Drawing.ColorTranslator.FromOle(ImageMax)
                With .DrawingRegion
                    .StartX = ImageMax
                    .StartY = Convert.ToInt32((ImageBuffer.SizeY - 2) - (DisplayMax * YStep))
                    .EndX = ImageBuffer.SizeX - 1
                    .EndY = Convert.ToInt32((ImageBuffer.SizeY - 2) - (DisplayMax * YStep))
                End With
            End With

            'Display a comment
            lblComment.Text = "Image name : " & sImageFilename & vbCrLf & _
                              "Image size :" & ImageBuffer.SizeX.ToString & " x" & ImageBuffer.SizeY.ToString & vbCrLf & _
                              "Image max  :" & ImageMax.ToString & "       Display max:" & DisplayMax.ToString & vbCrLf & _
                              "Click <Next> or press <Enter> to do interactive Window Leveling."
            ' Report any error
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & _
                            vbCrLf & _
                            "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Marks the failure. cmdNext_Click closes the form for any step other than 2.
            StepNumber = 0

        End Try
    End Sub

    ''' <summary>
    ''' Respond to the user clicking the <Next> button by stepping 
    ''' to the next step in the example.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

            ' Initialization - wait for the user
            Case 2
                ' Next is held off while the sliders are enabled and drawn, then given focus again
                ' so Enter ends the example.
                cmdNext.Enabled = False
                tbrMaximum.Enabled = True
                tbrMinimum.Enabled = True
                tbrVertical.Enabled = True
                DrawLutShape()
                ' Modify the text of the comment box
                lblComment.Text = "Use the slider controls to change the LUT's shape." & vbCrLf & _
                                  "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

                ' Free everything
            Case Else
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Redraws the LUT curve and its axis labels over a fresh copy of the image, using the current
    ''' slider values.
    ''' </summary>
    Private Sub DrawLutShape()
        'Stop Display updating
        Display.UpdateEnabled = False

        'Restore the image
        ImageBuffer.Copy(ImageOriginal, ImBandConstants.imAllBands)

        'Set the LUT shapes
        With GCMaximum
            ' GCMaximum draws the flat zero-output part from 0 to the minimum.
            .DrawingRegion.EndX = Convert.ToInt32(tbrMinimum.Value * XStep)
        End With

        With GCMinimum
            .DrawingRegion.StartX = Convert.ToInt32(tbrMinimum.Value * XStep)
            .DrawingRegion.EndX = Convert.ToInt32(tbrMaximum.Value * XStep)
            .DrawingRegion.EndY = Convert.ToInt32((ImageBuffer.SizeY - 2) - (tbrVertical.Value * YStep))
        End With

        With GCSlope
            .DrawingRegion.StartX = Convert.ToInt32(tbrMaximum.Value * XStep)
            .DrawingRegion.StartY = Convert.ToInt32((ImageBuffer.SizeY - 2) - (tbrVertical.Value * YStep))
        End With

        'Draw the shape text
        With GCText
            .ForegroundColor = System.Drawing.ColorTranslator.FromOle(ImageMax)
            .DrawingRegion.StartX = 4
            .DrawingRegion.StartY = ImageBuffer.SizeY - 22
            .Text("0")
            .DrawingRegion.StartX = 4
            ' Places the DisplayMax label just above the top of the curve's range.
            .DrawingRegion.StartY = Convert.ToInt32(ImageBuffer.SizeY - (DisplayMax * YStep) - 16)
            .Text(DisplayMax.ToString)
            .DrawingRegion.StartX = ImageBuffer.SizeX - 50
            .DrawingRegion.StartY = ImageBuffer.SizeY - 22
            .Text(ImageMax.ToString)
        End With

        'Draw the LUT shape
        GCMaximum.LineSegment()
        GCMinimum.LineSegment()
        GCSlope.LineSegment()

        'Start Display updating
        Display.UpdateEnabled = True

    End Sub

    ''' <summary>
    ''' Rebuilds the display LUT from the current sliders. It assumes min &lt;= max.
    ''' </summary>
    Private Sub GenerateLutRamps()
        ' Stop Display updating
        Display.UpdateEnabled = False

        ' Generate LUT ramps
        With Display.LUT
            ' Three ramps make the LUT: gray levels 0..min map to 0, min..max rise linearly from 0
            ' to the vertical slider, and max..ImageMax rise from there to DisplayMax. For
            ' example, min 200, max 800, vertical 128, ImageMax 1023 and DisplayMax 255 give
            ' output 128 at input 800.
            .GenerateRamp(0, 0, tbrMinimum.Value, 0)
            .GenerateRamp(tbrMinimum.Value, 0, tbrMaximum.Value, tbrVertical.Value)
            .GenerateRamp(tbrMaximum.Value, tbrVertical.Value, ImageMax, DisplayMax)
        End With

        'Start Display updating
        Display.UpdateEnabled = True

    End Sub

    Private Sub tbrMaximum_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrMaximum.Scroll
        ' Make sure the tbrMaximum value doesn't go below the tbrMinimum value
        If tbrMaximum.Value < tbrMinimum.Value Then tbrMinimum.Value = tbrMaximum.Value

        ' Generate new LUT ramps 
        GenerateLutRamps()

        ' Redraw LUT shape 
        DrawLutShape()

        ' Display slider values 
        UpdateTrackBarLabels()
    End Sub

    Private Sub tbrMinimum_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrMinimum.Scroll
        ' Make sure the minimum value doesn't go above the maximum value 
        If tbrMinimum.Value > tbrMaximum.Value Then tbrMaximum.Value = tbrMinimum.Value

        ' Generate new LUT ramps 
        GenerateLutRamps()

        ' Redraw LUT shape 
        DrawLutShape()

        ' Display slider values 
        UpdateTrackBarLabels()
    End Sub

    Private Sub tbrVertical_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrVertical.Scroll
        'Generate new LUT ramps
        GenerateLutRamps()

        'Redraw LUT shape
        DrawLutShape()

        'Display slider values
        UpdateTrackBarLabels()
    End Sub

    Private Sub UpdateTrackBarLabels()
        'Display slider values
        lblImageMax.Text = "Image Maximum : " & tbrMaximum.Value.ToString
        lblImageMin.Text = "Image Minimum : " & tbrMinimum.Value.ToString
        lblDisplayMax.Text = "Display Max : " & tbrVertical.Value.ToString
    End Sub

#End Region

End Class
