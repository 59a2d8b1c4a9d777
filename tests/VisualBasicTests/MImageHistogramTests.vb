Imports System.Drawing

''' <summary>
''' Checks the histogram example by counting the pixel values of Cell.mim in the test and matching
''' each counted bin to a white bar on the display.
''' </summary>
Public Class MImageHistogramTests

    <Fact>
    Public Sub NextDrawsTheHistogramOfCellAsBars()
        Dim Driver As New FormDriver(AddressOf MImageHistogram.frmExample.Main)
        Dim Pixels As Integer(,) = Driver.Image("Cell.mim")
        Dim Counts(255) As Integer
        ' For Each over a 2-D array visits every element; each grey value indexes its bin
        ' directly.
        For Each Value As Integer In Pixels
            Counts(Value) += 1
        Next
        ' The tallest bar, at count / 8, must stay below 290 so that its top lands inside the
        ' picture.
        Assert.True(Counts.Max() / 8 < 290)

        Driver.Click("cmdNext")
        Assert.Equal("Step 2:", Driver.Text("lblStep"))
        Dim Picture As Bitmap = Driver.Snapshot("Display")

        ' Bin i stands at x = 8 + i + 1, from the baseline y = 290 up Counts(i) / 8 pixels, in white
        ' (the image itself holds no white).
        For Bin As Integer = 0 To 255
            ' A bin counting 800 has its top at 290 - 100 = 190.
            Dim Top As Integer = CInt(Math.Round(290 - Counts(Bin) / 8))
            For Y As Integer = 60 To 290
                Dim White As Boolean = Picture.GetPixel(8 + Bin + 1, Y).R = 255
                ' One pixel either side of the rounded top is left unchecked to allow for rounding
                ' in the drawing.
                If Y >= Top + 1 Then Assert.True(White, "bin " & Bin & " at y " & Y)
                If Y < Top - 1 Then Assert.False(White, "bin " & Bin & " at y " & Y)
            Next
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
