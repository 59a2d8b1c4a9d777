Module ExampleHelpers
    Public Sub AdjustStepNumber(ByVal Example As frmExample)
        With Example
            ' The counter is advanced before the label is updated, so the label shows the new
            ' number.
            .StepNumber += 1
            .lblStep.Text = "Step " & .StepNumber & ":"
        End With
    End Sub

    ''' <summary>
    ''' Adjusts the example form according to the digitizer/display scale and the image buffer's size.
    ''' </summary>
    ''' <param name="Example">The example form to adjust</param>
    ''' <param name="Digitizer">The digitizer control</param>
    ''' <param name="ImageBuffer">The image buffer control</param>
    Public Sub AdjustFormFromDigScale(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)

        ' Basic form size adjustment: we adapt the display size according to the digitizer's scale and size.
        Dim Reallocate As Boolean = False

        ' Display size is the digitizer size times its scale, rounded to the nearest integer with
        ' ties to even. For example, 640 × 0.5 gives 320.
        Example.Display.Width = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
        Example.Display.Height = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)

        ' Only a buffer that was allocated on entry is reallocated. An unallocated buffer only
        ' gets its new size properties.
        If ImageBuffer.IsAllocated Then
            Reallocate = True

            ' The buffer must be freed before its size can be changed.
            ImageBuffer.Free()
        End If

        ' Adapt the image buffer size.
        ImageBuffer.SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
        ImageBuffer.SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)
        ImageBuffer.NumberOfBands = Digitizer.NumberOfBands

        ' The buffer must be reallocated if it was freed by this function earlier.
        If Reallocate Then ImageBuffer.Allocate()

        ' This must run last, because it reads the display size set above.
        SetFormSize(Example)
    End Sub

    ''' <summary>
    ''' Adjusts the example form according to the digitizer's size and the image buffer's size.
    ''' </summary>
    ''' <param name="Example">The example form to adjust</param>
    ''' <param name="Digitizer">The digitizer control</param>
    ''' <param name="ImageBuffer">The image buffer control</param>
    Public Sub AdjustFormFromDigSize(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)

        ' Basic form size adjustment: we adapt the display size according to the digitizer's size.
        Dim Reallocate As Boolean = False

        Example.Display.Width = Digitizer.SizeX
        Example.Display.Height = Digitizer.SizeY

        If ImageBuffer.IsAllocated Then
            Reallocate = True

            ' The buffer must be freed before its size can be changed.
            ImageBuffer.Free()
        End If

        ' Adapt the image buffer size.
        ImageBuffer.SizeX = Digitizer.SizeX
        ImageBuffer.SizeY = Digitizer.SizeY

        ' The buffer must be reallocated if it the function freed it earlier.
        If Reallocate Then ImageBuffer.Allocate()

        SetFormSize(Example)
    End Sub

    ''' <summary>
    ''' Adjusts the example form according to the histogram list box's dimensions and the image buffer's size.
    ''' </summary>
    ''' <param name="Example">The example form to adjust</param>
    ''' <param name="lstHistogram">The list box to draw histogram information</param>
    ''' <param name="ImageBuffer">The image buffer control</param>
    ''' <param name="filename">The image's filename</param>
    Public Sub AdjustFormFromHistogram(ByVal Example As frmExample, ByVal lstHistogram As ListBox, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, ByVal filename As String)

        Dim lButtonPosition, lBoxPosition As Integer

        With Example
            .Display.Width = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X)
            .Display.Height = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y)

            ' Basic form size adjustment: we make it large enough to accomodate the list box next to the display.
            lBoxPosition = .Display.Width + lstHistogram.Width + (2 * lstHistogram.Left)
            lButtonPosition = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            ' The form is as wide as the farther of the two right edges, the next button or the
            ' list, plus 8.
            If lButtonPosition > lBoxPosition Then
                .Width = lButtonPosition + 8
            Else
                .Width = lBoxPosition + 8
            End If

            ' The taller of the display and the list sets the form height. The list is shrunk to
            ' the display height only when the display is at least as tall.
            If .Display.Height < lstHistogram.Height Then
                .Height = .Display.Top + lstHistogram.Height + .lblStep.Left + 34
            Else
                .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
                lstHistogram.Height = .Display.Height
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adjusts the example form according to the image's size and the scaling factors asked.
    ''' </summary>
    ''' <param name="Example">The example form to adjust</param>
    ''' <param name="ImageBuffer">The image buffer control</param>
    ''' <param name="FileName">Optional. The image's filename.</param>
    ''' <param name="XFactor">Optional. The scaling factor in X for the display.</param>
    ''' <param name="YFactor">Optional. The scaling factor in Y for the display.</param>
    Public Sub AdjustFormFromImage(ByVal Example As frmExample, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, Optional ByVal FileName As String = "", Optional ByVal XFactor As Double = 1.0, Optional ByVal YFactor As Double = 1.0)

        Dim listWidth As Integer
        Dim Margin As Integer

        With Example
            ' With an empty file name, the display takes the buffer's current size.
            If FileName <> "" Then
                .Display.Width = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X)
                .Display.Height = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y)
            Else
                .Display.Width = ImageBuffer.SizeX
                .Display.Height = ImageBuffer.SizeY
            End If

            ' The scale factors apply to the size read above, either from the file or from the
            ' buffer. Rounding is to the nearest integer, ties to even, so 641 × 0.5 gives 320.
            .Display.Width = Convert.ToInt32((.Display.Width * XFactor))
            .Display.Height = Convert.ToInt32((.Display.Height * YFactor))

            ' By default the list spans from the comment label's left edge to the next button's
            ' right edge.
            listWidth = .cmdNext.Right - .lblComment.Left

            ' From a width of 480, the list matches the display width and the button is
            ' right-aligned with the display.
            If .Display.Width >= 480 Then
                listWidth = .Display.Width

                ' Measure the label-to-button gap before moving the button, so the same gap is
                ' kept after the move.
                Margin = .cmdNext.Left - .lblComment.Right
                ' Adjust the label box so that it is as large as possible
                ' It is always horizontally aligned with the display
                .cmdNext.Left = .Display.Right - .cmdNext.Width
                ' The label grows to fill the space up to the moved button, less the saved gap.
                .lblComment.Width = .cmdNext.Left - Margin - .lblComment.Left
            End If

            ' Adjust the results list's width
            .listResults.Width = listWidth
            ' Each of the three columns gets a third of the list width minus 2. For example, a
            ' width of 480 gives 158 per column.
            .listResults.Columns(0).Width = Convert.ToInt32(listWidth / 3 - 2)
            .listResults.Columns(1).Width = Convert.ToInt32(listWidth / 3 - 2)
            .listResults.Columns(2).Width = Convert.ToInt32(listWidth / 3 - 2)
        End With

        SetFormSize(Example)
    End Sub

    ''' <summary>
    ''' Adjusts the form to look nice given the display's height and width
    ''' </summary>
    ''' <param name="Example">The form to adjust</param>
    ''' <remarks>
    ''' Some assumptions:
    ''' 1. The display must be located in the top-left corner of the form.
    ''' 2. The display height must be large enough to accomodate the label and next button
    ''' 3. The margin between the display, the label, the list and the form borders all have the same width
    ''' 4. The display width must be large enough to accomodate the next button
    ''' These constraints are set up in the initial form design.
    ''' </remarks>
    Private Sub SetFormSize(ByVal Example As frmExample)
        Dim lButtonPosition, lBoxPosition As Integer

        With Example
            ' The display's left offset is doubled so the margin on the right matches the one on
            ' the left.
            lBoxPosition = .Display.Width + (2 * .Display.Left)
            lButtonPosition = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            If lButtonPosition > lBoxPosition Then
                .Width = lButtonPosition + 8
            Else
                .Width = lBoxPosition + 8
            End If

            ' lblStep.Left serves as the bottom margin, relying on all margins being equal.
            .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
        End With
    End Sub
End Module
