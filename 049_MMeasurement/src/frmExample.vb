' A step-by-step measurement demo: loading shows the lead image, and each Next click passes the
' form to ExampleHelpers.AdjustStepNumber and then runs the step chosen by StepNumber. Step 2
' finds a stripe with Measurement1 and lists its position, width and angle. Step 3 loads the chip
' image into the same ImageBuffer and finds the pin markers with Measurement2. Step 4 draws each
' of those markers and averages their angles, widths and spacings. Step 4 reads the results made
' in step 3, and its list rows at indexes 0 to 2 exist only because step 3 cleared the list.
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.Measurement

Public Class frmExample

    Private Const EXAMPLE_IMAGE$ = "Lead.mim"
    Private Const EXAMPLE_IMAGE2$ = "Chip.mim"
    ''' <summary>
    ''' Shared step counter for the Select in cmdNext_Click; it is public and the form is handed to
    ''' ExampleHelpers.AdjustStepNumber before each step runs.
    ''' </summary>
    Public StepNumber As Integer = 1


    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Restore example image.
            Dim ExampleImagePath$ = Application.ActiveMILImagesPath + EXAMPLE_IMAGE
            ImageBuffer.Load(ExampleImagePath, True)
            'Size the form for the image.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)
            SetDesktopLocation(0, 0)
            'Draw a border around the image.
            GraphicContext1.Rectangle(False, 0)

            lblComment.Text = "Position, width and angle of the stripe in the highlighted box" & vbCrLf & _
                "will be calculated and the center and edges will be marked." & vbCrLf & _
                "Click <Next> or press <Enter> to continue."

        Catch MacroException As Exception
            ' On a load failure the step counter is reset to 0, so the next click's step is chosen
            ' from that value instead of the normal sequence.
            MessageBox.Show(MacroException.Message & vbNewLine & vbNewLine & _
            "Click <Next> or press <Enter> to end. ", MacroException.Source)
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber

             '------------ Start measurement on lead image ------------------
             '---------------------------------------------------------------

            Case 2 'Find Marker on Strip in image 1
                ' Next stays disabled while the step measures and fills the list, so a second
                ' click cannot start another step midway.
                cmdNext.Enabled = False
                'Clear Overlay Image
                Dim KeyPurple As Integer = ColorTranslator.ToOle(Display.OverlayKeyColor)
                Display.OverlayImage.Clear(KeyPurple)

                Measurement1.FindMarker(1)

                Dim Xpos As Double
                Dim Ypos As Double
                Dim Width As Double
                Dim Angle As Double
                ' Results are indexed from 1, so Item(1) is the first marker found. The region is
                ' drawn before the colour switches to yellow, so only the later drawings are
                ' yellow.
                With Measurement1.Results.Item(1)
                    .Draw(GraphicContext1, MeasDrawOperationConstants.measDrawRegion)
                    GraphicContext1.ForegroundColor = System.Drawing.Color.Yellow
                    .Draw(GraphicContext1, MeasDrawOperationConstants.measDrawPosition)
                    .Draw(GraphicContext1, CType(1610612800, MeasDrawOperationConstants))
                    '------------------- Calculate position -------------------
                    Xpos = .PositionX
                    Ypos = .PositionY
                    Width = .Width
                    Angle = .Angle
                End With

                '--------------------- Display Results --------------------------
                listResults.Items.Add("Position")
                ' The X value goes through ToString but the Y value goes through Str, which puts a
                ' leading space before a non-negative number; X 12.347 and Y 7.891 display as
                ' "(12.35, 7.89 )".
                listResults.Items(0).SubItems.Add("(" & System.Math.Round(Xpos, 2).ToString & "," & _
                                         Str(System.Math.Round(Ypos, 2)) & " )")

                listResults.Items.Add("Width")
                listResults.Items(1).SubItems.Add(System.Math.Round(Width, 2).ToString & " pixels wide")

                listResults.Items.Add("Angle")
                listResults.Items(2).SubItems.Add(System.Math.Round(Angle, 2).ToString & " degrees")

                ' The rows at indexes 0 to 2 assume the list was empty when this step began.
                lblComment.Text = "The stripe in the image is at position " & System.Math.Round(Xpos, 2).ToString & _
                                                ", " & System.Math.Round(Ypos, 2).ToString & " and" & vbCrLf & _
                                                "is " & System.Math.Round(Width, 2).ToString & " pixels wide with an angle of " & _
                                                System.Math.Round(Angle, 2).ToString & " degrees." & vbCrLf & _
                                                "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3 'Find markers on left side of chip in image 2
                cmdNext.Enabled = False
                listResults.Items.Clear()

                'Clear Overlay from previous drawing.
                Dim KeyPurple As Integer = ColorTranslator.ToOle(Display.OverlayKeyColor)
                Display.OverlayImage.Clear(KeyPurple)

                'Read second test image.
                Dim ImageFile2$ = Application.ActiveMILImagesPath + EXAMPLE_IMAGE2
                ' Loading the chip image replaces the lead image in the same buffer; the overlay
                ' was cleared first so the stripe drawings do not stay over it.
                ImageBuffer.Load(ImageFile2, True)

                ' Only the search region is drawn here; the marker positions are drawn in the next
                ' step.
                Measurement2.FindMarker(1)
                Measurement2.Results.Item(1).Draw(GraphicContext2, MeasDrawOperationConstants.measDrawRegion)

                lblComment.Text = "The position of a row of pins of a chip will be calculated." & vbCrLf & _
                                  "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 4 'Draw markers elements
                cmdNext.Enabled = False

                GraphicContext2.ForegroundColor = System.Drawing.Color.Yellow

                Dim k As Integer
                With Measurement2.Results
                    ' The loop runs from 1 to Count to match the 1-based results; when no markers
                    ' were found, it is skipped.
                    For k = 1 To .Count
                        .Item(k).Draw(GraphicContext2, MeasDrawOperationConstants.measDrawPosition)
                    Next

                    'Calculate mean angle, width and spacing of the marker objects.
                    Dim AngleMean As Double = .CalculateMean(MeasResultTypeConstants.measAngles)
                    Dim WidthMean As Double = .CalculateMean(MeasResultTypeConstants.measWidths)
                    Dim SpacingMean As Double = .CalculateMean(MeasResultTypeConstants.measSpacings)

                    'Display mean angle, width and spacing of the marker objects.
                    listResults.Items.Add("Average angle")
                    listResults.Items(0).SubItems.Add(System.Math.Round(AngleMean, 2).ToString)
                    listResults.Items.Add("Average width")
                    listResults.Items(1).SubItems.Add(System.Math.Round(WidthMean, 2).ToString)
                    listResults.Items.Add("Average spacing")
                    listResults.Items(2).SubItems.Add(System.Math.Round(SpacingMean, 2).ToString)
                End With

                lblComment.Text = "The center and angle of each pin have been marked." & vbCrLf & _
                                  "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else 'last step
                ' Any step number other than 2, 3 or 4 closes the form, including the 0 set after
                ' a failed load.
                Me.Close()

        End Select
    End Sub


End Class
