Imports System.Drawing

''' <summary>
''' Checks the convolution example against a 3 x 3 smoothing done in the test on pixels read from
''' the same image, both at the origin and after the horizontal scroll bar pans the view.
''' </summary>
Public Class MImageConvolveTests

    ''' <summary>The source smoothed once by the design-time kernel 1-2-1 (weights summing to 16).</summary>
    Private Shared Function Smoothed(ByVal Pixels As Integer(,), ByVal X As Integer, ByVal Y As Integer) As Double
        ' The kernel is the outer product of 1-2-1 with itself, so its weights sum to 4 x 4 = 16
        ' and dividing by 16 keeps the mean grey.
        Dim Weights = {1, 2, 1}
        Dim Total As Double = 0
        For J As Integer = -1 To 1
            For I As Integer = -1 To 1
                ' Coordinates are clamped so edge pixels repeat; at X = 0 and I = -1, SX stays 0.
                Dim SX As Integer = Math.Max(0, Math.Min(Pixels.GetLength(1) - 1, X + I))
                Dim SY As Integer = Math.Max(0, Math.Min(Pixels.GetLength(0) - 1, Y + J))
                Total += Weights(I + 1) * Weights(J + 1) * Pixels(SY, SX)
            Next
        Next
        Return Total / 16
    End Function

    <Fact>
    Public Sub NextSmoothsTheImageAndTimesItAndTheScrollBarsPan()
        Dim Driver As New FormDriver(AddressOf MImageConvolve.frmExample.Main)
        Dim Pixels As Integer(,) = Driver.Image("BaboonMono.mim")
        ' Before the step, zoomed display pixel (1, 1) must show image pixel (0, 0) exactly, with
        ' a tolerance of 0.
        Assert.Equal(CDbl(Pixels(0, 0)), Driver.Snapshot("Display").GetPixel(1, 1).R, 0)

        Driver.Click("cmdNext")
        ' The time may be a whole number or a decimal.
        Assert.Matches("^Convolve time: \d+(\.\d+)? ms\.", Driver.Text("lblComment"))

        ' The display zooms by 2: display pixel (2X + 1, 2Y + 1) shows image pixel (X, Y).
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        ' The test samples every 5th column and every 7th row up to 200 to keep it short.
        For Y As Integer = 0 To 200 Step 7
            For X As Integer = 0 To 200 Step 5
                Assert.InRange(Picture.GetPixel(2 * X + 1, 2 * Y + 1).R, Smoothed(Pixels, X, Y) - 1, Smoothed(Pixels, X, Y) + 1)
            Next
        Next

        ' Scrolling pans the view by the scroll bar's value, in image pixels.
        Driver.Run(Function()
                       Dim Bar As HScrollBar = CType(Driver.Control("HScrollBar"), HScrollBar)
                       Bar.Value = 100
                       ' Setting Value alone raises no Scroll event, so OnScroll is called through
                       ' reflection with a ThumbPosition event to run the form's handler.
                       GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 100)})
                       Return True
                   End Function)
        Picture = Driver.Snapshot("Display")
        For X As Integer = 0 To 100 Step 5
            ' After panning by 100, display column 2X + 1 on row 21 must show image pixel (X +
            ' 100, 10).
            Assert.InRange(Picture.GetPixel(2 * X + 1, 21).R, Smoothed(Pixels, X + 100, 10) - 1, Smoothed(Pixels, X + 100, 10) + 1)
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
