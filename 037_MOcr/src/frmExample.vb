Public Class frmExample

    ' This example demonstrates how to calibrate an Optical Character Recognition (OCR) font against an example
    ' image of a specific character set and how to construct such an OCR font.

    ' Defines related to calibrating and constructing the OCR font.

    Const EXAMPLE_IMAGE As String = "OcrSemi1292.mim"
    Const STRING_CALIBRATION As String = "M940902-MXD5"
    Const FONT_FILE_OUT As String = "Semi1292Calibrated.mfo"
    Const CHAR_SIZE_X_MIN As Double = 22
    Const CHAR_SIZE_X_MAX As Double = 23
    Const CHAR_SIZE_X_STEP As Double = 0.5
    Const CHAR_SIZE_Y_MIN As Double = 43
    Const CHAR_SIZE_Y_MAX As Double = 44
    Const CHAR_SIZE_Y_STEP As Double = 0.5

    ' Acceptable read score after the new font is constructed.

    Const READ_SCORE_MIN As Double = 50

    Public StepNumber As Integer = 1

    ' The frmExample_Load routine declares all the Components, loads the image, and calibrates the OCR font.

    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ImageFileLoad As String
        Dim SizeX As Integer
        Dim SizeY As Integer

        Try
            ImageFileLoad = Application.ActiveMILImagesPath & EXAMPLE_IMAGE

            ' Get the image size from the file and allocate a buffer of this size.

            SizeX = ImageBuffer.FileInquire(ImageFileLoad, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X)
            SizeY = ImageBuffer.FileInquire(ImageFileLoad, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y)

            ImageBuffer.SizeX = SizeX
            ' The buffer is 1.5 times the image height so that the bottom third can hold the
            ' font's glyphs below the string being read. For example, with SizeY = 200 the buffer
            ' is 300 rows tall.
            ImageBuffer.SizeY = CInt((SizeY * 3) / 2)

            With ChildImage.ChildRegion
                .OffsetX = 50
                ' The child region starts 10 rows below the loaded image and is inset 50 pixels on
                ' each side. With SizeY = 200 it covers rows 210 to 266 (CInt(200 / 3 - 10) = 57
                ' rows), which stays inside the 300-row buffer.
                .OffsetY = SizeY + 10
                .SizeX = SizeX - 100
                .SizeY = CInt(SizeY / 3 - 10)
            End With

            ' Allocate the image.

            ImageBuffer.Allocate()

            ' Load the image.

            ImageBuffer.Load(ImageFileLoad, False)

            ' Adjust the dialog box to the image size
            ' and clear the screen.

            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            ' Place window at top left corner

            Me.SetDesktopLocation(0, 0)

            ' Export all the glyphs in the new font, displays them in the child image area

            Ocr1.CtlFont.ExportGrayscale(ChildImage, "")

            ' Prepare the buffer with the example image of the string to read (OcrSemi1292.mim)
            ' and calibrate the new font against that string

            lblComment.Text = "The SEMI string at the top will be read using the font displayed at the bottom." + vbCrLf + "Calibrating SEMI font... "
            ' This must run after Load, because it calibrates against the buffer contents. It
            ' tries widths 22, 22.5 and 23 against heights 43, 43.5 and 44, which is 9 size
            ' combinations.
            Ocr1.CalibrateFont(STRING_CALIBRATION, _
                                CHAR_SIZE_X_MIN, CHAR_SIZE_X_MAX, CHAR_SIZE_X_STEP, _
                                CHAR_SIZE_Y_MIN, CHAR_SIZE_Y_MAX, CHAR_SIZE_Y_STEP)
            lblComment.Text = lblComment.Text + "(Done)" + vbCrLf + "Click <Next> or press <Enter> to continue."

        Catch MILException As System.Exception
            MessageBox.Show(MILException.Message + vbCrLf + vbCrLf + _
                            "Click <Next> or press <Enter> to end. ", MILException.Source)
            StepNumber = 0 ' Make the next button terminate the example.
        End Try

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim Score As Double
        Dim Output As String
        Dim PathOutput As String

        ExampleHelpers.AdjustStepNumber(Me)

        ' Only step 2 reads; any other step value, including 0 after a load failure, closes the
        ' form.
        Select Case StepNumber

            Case 2 ' Read the character string in image buffer and report the results.

                ' The button is disabled during the read so that a repeated Enter press cannot
                ' start a second read.
                cmdNext.Enabled = False

                ' Perform the OCR reading (OprReadString).

                Ocr1.ReadString(0)
                Score = Ocr1.Results.Score
                Output = Ocr1.Results.Value
                GraphicContext1.Text(Output)
                ' The score is rounded to one decimal, for example 87.46 is shown as 87.5.
                lblComment.Text = "The string read is """ & Output & _
                                  """ (score: " & Math.Round(Score, 1).ToString & "%)." + vbCrLf

                ' The comparison is strict, so a score of exactly 50 does not save the font.
                If Score > READ_SCORE_MIN Then

                    ' Save the calibrated font into the system temp directory (MosGetPath) as "Semi1292Calibrated.mfo".

                    PathOutput = IO.Path.GetTempPath() & FONT_FILE_OUT
                    Ocr1.Save(PathOutput)
                    lblComment.Text = lblComment.Text + _
                       "The read operation was successful, the calibrated OCR font was saved to disk." + vbCrLf
                Else
                    lblComment.Text = lblComment.Text + _
                       "Error: Read score too low, calibrated OCR font not saved." + vbCrLf
                End If

                lblComment.Text = lblComment.Text + "Click <Next> or press <Enter> to end." + vbCrLf

                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                Me.Close()
        End Select
    End Sub
End Class
