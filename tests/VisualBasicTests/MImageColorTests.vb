Imports System.Drawing

''' <summary>
''' Checks the colour example by snapshotting its display before and after one Next click. Caption
''' counts pixels that are saturated in one channel and low in another, which confirms the three
''' coloured captions. Lightness is the HSL lightness, (max + min) / 2, and it compares the
''' unchanged left half with the brightened right half pixel by pixel.
''' </summary>
Public Class MImageColorTests

    Private Shared Function Lightness(ByVal C As Color) As Double
        ' CInt widens the maximum before the sum, because adding two Bytes that total more than
        ' 255 would overflow; for example, max 200 and min 100 give 150.
        Return (CInt(Math.Max(C.R, Math.Max(C.G, C.B))) + Math.Min(C.R, Math.Min(C.G, C.B))) / 2
    End Function

    ''' <summary>The number of pixels of a caption's area that show full in one channel and low in another.</summary>
    Private Shared Function Caption(ByVal Picture As Bitmap, ByVal Top As Integer, ByVal Full As Func(Of Color, Integer), ByVal Low As Func(Of Color, Integer)) As Integer
        Dim Count As Integer = 0
        ' The caption area is rows Top to Top + 14 and columns 8 to 70, which is 15 x 63 = 945
        ' pixels.
        For Y As Integer = Top To Top + 14
            For X As Integer = 8 To 70
                ' A red caption pixel with R = 255 and G = 40 counts; the same pixel with G = 130
                ' does not.
                If Full(Picture.GetPixel(X, Y)) = 255 AndAlso Low(Picture.GetPixel(X, Y)) < 120 Then Count += 1
            Next
        Next
        Return Count
    End Function

    <Fact>
    Public Sub NextShowsOnTheRightTheBirdWithItsLuminanceCappedThenRaised()
        Dim Driver As New FormDriver(AddressOf MImageColor.frmExample.Main)
        Dim Before As Bitmap = Driver.Snapshot("Display")
        ' The 512-pixel width holds two 256-pixel halves, the source on the left and the result on
        ' the right.
        Assert.Equal(512, Before.Width)
        ' One caption in each band: red, green and blue text on the dark sky.
        Assert.True(Caption(Before, 8, Function(C) C.R, Function(C) C.G) > 30)
        Assert.True(Caption(Before, 88, Function(C) C.G, Function(C) C.R) > 30)
        Assert.True(Caption(Before, 172, Function(C) C.B, Function(C) C.R) > 30)

        Driver.Click("cmdNext")
        Assert.Contains("luminance was increased", Driver.Text("lblComment"))
        Dim After As Bitmap = Driver.Snapshot("Display")
        For Y As Integer = 0 To 191
            For X As Integer = 0 To 255
                Dim Left As Color = After.GetPixel(X, Y), Right As Color = After.GetPixel(256 + X, Y)
                Assert.Equal(Before.GetPixel(X, Y), Left)
                ' The right half must be black before the step, so anything seen there afterwards
                ' comes from the step itself.
                Assert.Equal(Color.Black.ToArgb(), Before.GetPixel(256 + X, Y).ToArgb())
                ' The expected lightness is min(left, 215) + 40, within 2; left 100 gives 140, and
                ' left 230 is capped to 215 and gives 255.
                Assert.InRange(Lightness(Right) - (Math.Min(Lightness(Left), 215) + 40), -2, 2)
                ' A coloured pixel keeps its hue: the same channel stays the strongest.
                Dim Channels As Integer() = {Left.R, Left.G, Left.B}, Brighter As Integer() = {Right.R, Right.G, Right.B}
                ' Only pixels whose channels spread by more than 60 are checked, which skips
                ' near-greys. Reading the left value at the right's strongest index lets ties on
                ' the left pass.
                If Channels.Max() - Channels.Min() > 60 Then Assert.Equal(Channels.Max(), Channels(Array.IndexOf(Brighter, Brighter.Max())))
            Next
        Next

        ' A click after the last step ends the program.
        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
