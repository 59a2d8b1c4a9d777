' Resizes an example form and its display control to fit an image source: a digitizer's grab size
' (optionally scaled), an image file's dimensions, or an existing image buffer. The digitizer
' routines also resize the image buffer. They free it first and reallocate it only if it was
' allocated on entry, so the buffer keeps its allocated or unallocated state. Most routines finish
' with SetFormSize, which derives the form's outer size from the display, the scroll bars and the
' Next button's position. The histogram routine sizes the form itself, using the list box in place
' of the scroll bar.
Option Strict On
Option Explicit On 
Imports AxMatrox.ActiveMIL
Imports Matrox.ActiveMIL

Friend Module ExampleHelpers
    Public Sub AdjustStepNumber(ByVal Example As frmExample)
        With Example
            ' The step counter lives on the form and goes up by one per call; for example, step 2
            ' becomes "Step 3:".
            .StepNumber = .StepNumber + 1
            .lblStep.Text = "Step " & .StepNumber & ":"
        End With
    End Sub
    ' Adjust the example frame size based on the Digitizer size
    ' and scale, and reallocate the image buffer
    Public Sub AdjustFormFromDigScale(ByVal Example As frmExample, _
                                      ByVal Digitizer As AxMDigitizer, _
                                      ByVal ImageBuffer As AxMImage)
        Dim Allocated As Boolean = False

        ' Display size is digitizer size times scale, rounded by Convert.ToInt32; for example,
        ' SizeX 640 with ScaleX 0.5 gives 320.
        Example.Display.Width = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
        Example.Display.Height = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)

        ' The new sizes are set while the buffer is freed. A buffer that was unallocated on entry
        ' stays unallocated and only receives the new sizes.
        If ImageBuffer.IsAllocated Then
            Allocated = True
            ImageBuffer.Free()
        End If

        ImageBuffer.SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX)
        ImageBuffer.SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY)
        ' Only this scaled variant copies the band count; AdjustFormFromDigSize leaves
        ' NumberOfBands unchanged.
        ImageBuffer.NumberOfBands = Digitizer.NumberOfBands

        If Allocated Then ImageBuffer.Allocate()

        SetFormSize(Example)
    End Sub
    ' Adjust the example frame size based on the Digitizer size, 
    ' and reallocate the image buffer
    Public Sub AdjustFormFromDigSize(ByVal Example As frmExample, _
                                     ByVal Digitizer As AxMDigitizer, _
                                     ByVal ImageBuffer As AxMImage)
        Dim Allocated As Boolean = False

        Example.Display.Width = Digitizer.SizeX
        Example.Display.Height = Digitizer.SizeY

        If ImageBuffer.IsAllocated Then
            Allocated = True
            ImageBuffer.Free()
        End If

        ImageBuffer.SizeX = Digitizer.SizeX
        ImageBuffer.SizeY = Digitizer.SizeY

        If Allocated Then ImageBuffer.Allocate()

        SetFormSize(Example)
    End Sub
     ' Adjust the example frame size based on the image size
    Public Sub AdjustFormFromHistogram(ByVal Example As frmExample, _
                                       ByVal lstHistogram As ListBox, _
                                       ByVal ImageBuffer As AxMImage, _
                                       ByVal filename As String)
        Dim ImageControlWidth As Integer
        Dim FormWidth As Integer

        With Example
            ' The display takes the file's dimensions as queried by FileInquire, not the buffer's
            ' current size.
            .Display.Width = ImageBuffer.FileInquire(filename, _
                             ImParameterConstants.imSizeX)
            .Display.Height = ImageBuffer.FileInquire(filename, _
                              ImParameterConstants.imSizeY)

            ' The needed width is the display plus the list box, with the list box's left margin
            ' counted on both sides. FormWidth is the width of the button row.
            ImageControlWidth = .Display.Width + lstHistogram.Width + _
                                2 * lstHistogram.Left
            FormWidth = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            If FormWidth > ImageControlWidth Then
                .Width = FormWidth + 8
            Else
                .Width = ImageControlWidth + 8
            End If

            ' Height follows the taller of display and list box. When the display is taller, the
            ' list box is stretched to match it. lblStep.Left serves as the bottom margin, plus 34
            ' more.
            If .Display.Height < lstHistogram.Height Then
                .Height = .Display.Top + lstHistogram.Height + _
                          .lblStep.Left + 34
            Else
                .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
                lstHistogram.Height = .Display.Height
            End If
        End With
    End Sub
    ' Adjust the example frame size based on the image size
    Public Sub AdjustFormFromImage(ByVal Example As frmExample, _
                                   ByVal ImageBuffer As AxMImage, _
                                   Optional ByVal FileName As String = "", _
                                   Optional ByVal XFactor As Double = 1, _
                                   Optional ByVal YFactor As Double = 1)
        Dim XDiff As Integer

        With Example
            ' If the display still has its initial size, the scroll bars
            ' are hidden
            If .Display.Width = 32 And .Display.Height = 32 Then
                .HScrollBar.Visible = False
                .VScrollBar.Visible = False
            End If

            ' An empty FileName means the buffer's own size is used instead of a file's.
            If FileName <> "" Then
                .Display.Width = ImageBuffer.FileInquire(FileName, _
                                 ImParameterConstants.imSizeX)
                .Display.Height = ImageBuffer.FileInquire(FileName, _
                                  ImParameterConstants.imSizeY)
            Else
                .Display.Width = ImageBuffer.SizeX
                .Display.Height = ImageBuffer.SizeY
            End If

            ' The factors scale the shown size; for example, width 512 with XFactor 0.5 gives 256.
            .Display.Width = Convert.ToInt32(.Display.Width * XFactor)
            .Display.Height = Convert.ToInt32(.Display.Height * YFactor)

            ' Adjust the scroll bars
            .HScrollBar.Top = .Display.Bottom
            ' The scroll bars sit below and to the right of the display and match its length.
            .HScrollBar.Left = .Display.Left
            .HScrollBar.Width = .Display.Width

            .VScrollBar.Top = .Display.Top
            .VScrollBar.Left = .Display.Right
            .VScrollBar.Height = .Display.Height

            ' If the width is too small, we enlarge it
            ' We also adjust the comment box to keep the button cmdNext at 
            ' the right of the form
            If .Display.Width >= 480 Then
                ' XDiff keeps the original gap between comment and button. For example, with
                ' cmdNext.Left 400, lblComment.Right 390, VScrollBar.Right 520 and cmdNext.Width
                ' 80, the button moves to 440 and the label ends at 430.
                XDiff = .cmdNext.Left - .lblComment.Right
                .cmdNext.Left = .VScrollBar.Right - .cmdNext.Width
                .lblComment.Width = .cmdNext.Left - XDiff - _
                                    .lblComment.Left
            End If
        End With

        SetFormSize(Example)
    End Sub
    ''' <summary>
    ''' Form width is the wider of the image area and the button row, plus 8. For example, display
    ''' 512, VScrollBar 16 and left margin 8 give 544, so the width is 552. Height adds the
    ''' horizontal scroll bar below the display.
    ''' </summary>
    Private Sub SetFormSize(ByVal Example As frmExample)        
        Dim ImageControlWidth As Integer
        Dim FormWidth As Integer

        With Example
            ImageControlWidth = .Display.Width + .VScrollBar.Width + _
                                2 * .Display.Left
            FormWidth = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            ' Check if the image is wider than the width of the buttons and
            ' step label
            If FormWidth > ImageControlWidth Then
                .Width = FormWidth + 8
            Else
                .Width = ImageControlWidth + 8
            End If

            .Height = .Display.Top + .Display.Height + .lblStep.Left + 34 + .HScrollBar.Height
        End With
    End Sub
End Module
