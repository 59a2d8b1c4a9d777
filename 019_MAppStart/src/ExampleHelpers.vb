' Resizes the example form's display and window to fit an image, using a digitizer's scaled or raw
' size, an image file's size, or an existing buffer's size. The digitizer paths free an allocated
' image buffer, change its size, and reallocate it only if it was allocated on entry, so an
' unallocated buffer stays unallocated. Every path except the histogram one ends in SetFormSize,
' which derives the window size from the display and the Next button. AdjustStepNumber separately
' advances the step caption, for example from 1 to "Step 2:".
Option Strict Off
Option Explicit On 

Imports Matrox.ActiveMIL
Imports AxMatrox.ActiveMIL

Module ExampleHelpers

    Public Sub AdjustStepNumber(ByVal Example As frmExample)
        With Example
            .StepNumber = .StepNumber + 1
            .lblStep.Text = "Step " & .StepNumber & ":"
        End With
    End Sub

    Public Sub AdjustFormFromDigScale(ByVal Example As frmExample, ByVal Digitizer As AxMDigitizer, ByVal ImageBuffer As AxMImage)
        Dim ShouldReallocate As Boolean = False

        With Example
            ' The scaled size is rounded by CInt, so a SizeX of 640 with a ScaleX of 0.5 gives
            ' 320. The buffer below receives the same values so it matches the display.
            .Display.Width = CInt(Digitizer.SizeX * Digitizer.ScaleX)
            .Display.Height = CInt(Digitizer.SizeY * Digitizer.ScaleY)
            ' The buffer is freed before its size changes. ShouldReallocate remembers whether to
            ' allocate it again afterwards.
            If ImageBuffer.IsAllocated Then
                ShouldReallocate = True
                ImageBuffer.Free()
            End If
            ImageBuffer.SizeX = CInt(Digitizer.SizeX * Digitizer.ScaleX)
            ImageBuffer.SizeY = CInt(Digitizer.SizeY * Digitizer.ScaleY)
            ImageBuffer.NumberOfBands = Digitizer.NumberOfBands
            If ShouldReallocate Then
                ImageBuffer.Allocate()
            End If
            SetFormSize(Example)
        End With

    End Sub

    Public Sub AdjustFormFromDigSize(ByVal Example As frmExample, ByVal Digitizer As AxMDigitizer, ByVal ImageBuffer As AxMImage)
        Dim ShouldReallocate As Boolean = False

        With Example
            .Display.Width = Digitizer.SizeX
            .Display.Height = Digitizer.SizeY

            If ImageBuffer.IsAllocated Then
                ShouldReallocate = True
                ImageBuffer.Free()
            End If
            ImageBuffer.SizeX = Digitizer.SizeX
            ImageBuffer.SizeY = Digitizer.SizeY
            If ShouldReallocate Then
                ImageBuffer.Allocate()
            End If
            SetFormSize(Example)
        End With

    End Sub

    ''' <summary>
    ''' Sizes the form itself instead of calling SetFormSize, because the histogram list box sits
    ''' beside the display and adds to the required width.
    ''' </summary>
    Public Sub AdjustFormFromHistogram(ByVal Example As frmExample, ByVal lstHistogram As ListBox, ByVal ImageBuffer As AxMImage, ByVal filename As String)
        Dim FormWidth As Integer
        Dim ButtonX As Integer
        With Example

            .Display.Width = ImageBuffer.FileInquire(filename, (ImParameterConstants.M_SIZE_X))
            .Display.Height = ImageBuffer.FileInquire(filename, (ImParameterConstants.M_SIZE_Y))

            'Calculate the required minimum "Width" of the dialog box
            FormWidth = .Display.Width + lstHistogram.Width + 2 * lstHistogram.Left
            ButtonX = .cmdNext.Left + .cmdNext.Width + .lblStep.Left
            If ButtonX > FormWidth Then
                .Width = ButtonX + 8
            Else
                .Width = FormWidth + 8
            End If

            'Calculate the required minimum "Height" of dialog box

            If .Display.Height < lstHistogram.Height Then
                ' When the list box is taller than the image, the list box sets the form height.
                ' Otherwise the list box is shrunk to the display height.
                .Height = (.Display.Top + lstHistogram.Height + .lblStep.Left + 34)
            Else
                .Height = (.Display.Top + .Display.Height + .lblStep.Left + 34)
                lstHistogram.Height = .Display.Height
            End If
        End With
    End Sub

    Public Sub AdjustFormFromImage(ByVal Example As frmExample, ByVal ImageBuffer As AxMImage, Optional ByVal FileName As String = "", Optional ByVal XFactor As Double = 1, Optional ByVal YFactor As Double = 1)
        With Example
            If FileName <> "" Then
                .Display.Width = ImageBuffer.FileInquire(FileName, (ImParameterConstants.M_SIZE_X))
                .Display.Height = ImageBuffer.FileInquire(FileName, (ImParameterConstants.M_SIZE_Y))
            Else
                .Display.Width = ImageBuffer.SizeX
                .Display.Height = ImageBuffer.SizeY
            End If
            ' The factors scale either source, so a 512-pixel image with an XFactor of 0.5 gives a
            ' 256-pixel display.
            .Display.Width = CInt(.Display.Width * XFactor)
            .Display.Height = CInt(.Display.Height * YFactor)
        End With
        SetFormSize(Example)
    End Sub

    ''' <summary>
    ''' Width is the larger of two values, plus 8: the display with equal margins on both sides (512
    ''' + 2 × 8 = 528), or the Next button's right edge plus the lblStep margin. Height is the
    ''' display's bottom edge plus the lblStep margin and 34.
    ''' </summary>
    Private Sub SetFormSize(ByVal Example As frmExample)
        Dim FormWidth As Integer
        Dim ButtonX As Integer

        'Calculate the required minimum "Width" of the dialog box
        With Example
            FormWidth = (.Display.Width + (2 * .Display.Left))
            ButtonX = .cmdNext.Left + .cmdNext.Width + .lblStep.Left
            If ButtonX > FormWidth Then
                .Width = ButtonX + 8
            Else
                .Width = FormWidth + 8
            End If

            'Calculate the required minimum "Height" of dialog box
            .Height = (.Display.Top + .Display.Height + .lblStep.Left + 34)
        End With
    End Sub

End Module
