Imports System.Drawing

''' <summary>
''' Checks the polar unrolling example by rebuilding the expected strip from the source image and
''' comparing the whole display pixel by pixel. The strip geometry comes from the circle through
''' three fixed points.
''' </summary>
Public Class MImagePolarTests

    <Fact>
    Public Sub NextUnrollsTheArcTextIntoAStripAtTheTop()
        Dim Driver As New FormDriver(AddressOf MImagePolar.frmExample.Main)
        Dim Source As Integer(,) = Driver.Image("Polar.mim")
        Dim Width As Integer = Source.GetLength(1), Height As Integer = Source.GetLength(0)
        Driver.Click("cmdNext")
        Assert.Equal("Click <Next> or press <Enter> to end.", Driver.Text("lblComment"))
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(Width, Picture.Width)

        ' The circle through the program's three points (circumcentre), and the band 25 pixels
        ' either side of it from 210 to 330 degrees (counter-clockwise, y up), unrolled from the
        ' outer radius down, one column per pixel of the outer arc.
        Dim X1 As Double = 147, Y1 As Double = 359, X2 As Double = 246, Y2 As Double = 404, X3 As Double = 354, Y3 As Double = 368
        ' This is the circumcentre formula; D would be zero if the three points lay on one line.
        Dim D As Double = 2 * (X1 * (Y2 - Y3) + X2 * (Y3 - Y1) + X3 * (Y1 - Y2))
        Dim CX As Double = ((X1 ^ 2 + Y1 ^ 2) * (Y2 - Y3) + (X2 ^ 2 + Y2 ^ 2) * (Y3 - Y1) + (X3 ^ 2 + Y3 ^ 2) * (Y1 - Y2)) / D
        Dim CY As Double = ((X1 ^ 2 + Y1 ^ 2) * (X3 - X2) + (X2 ^ 2 + Y2 ^ 2) * (X1 - X3) + (X3 ^ 2 + Y3 ^ 2) * (X2 - X1)) / D
        ' The outer radius is the circle's radius plus the 25-pixel half-band.
        Dim Outer As Double = Math.Sqrt((X1 - CX) ^ 2 + (Y1 - CY) ^ 2) + 25
        ' 120 degrees is 2π/3 of a turn, so the strip width equals the arc length of the outer
        ' edge; its height of 50 is the full band.
        Dim StripX As Integer = CInt(Math.Round(Outer * Math.PI * 2 / 3)), StripY As Integer = 50
        ' The strip is centred horizontally, 20 pixels below the top.
        Dim Left As Integer = CInt(Width / 2 - StripX / 2), Top As Integer = 20

        Dim Wrong As Integer = 0, TextPixels As Integer = 0
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                Dim Expected As Integer = Source(Y, X)
                If X >= Left AndAlso X < Left + StripX AndAlso Y >= Top AndAlso Y < Top + StripY Then
                    ' Moving left to right across the strip sweeps the angle from 210 to 330
                    ' degrees.
                    Dim Angle As Double = (210 + (X - Left) * 120.0 / StripX) * Math.PI / 180
                    ' The top row samples the outer radius and the bottom row samples Outer - 50.
                    Dim Radius As Double = Outer - (Y - Top) * 50.0 / StripY
                    ' The sine is subtracted because image y grows downward; rounding gives the
                    ' nearest source pixel.
                    Expected = Source(CInt(Math.Round(CY - Radius * Math.Sin(Angle))), CInt(Math.Round(CX + Radius * Math.Cos(Angle))))
                    If Picture.GetPixel(X, Y).R > 128 Then TextPixels += 1
                End If
                ' Outside the strip the expected value stays the source pixel, so the rest of the
                ' image must be untouched.
                If Math.Abs(Picture.GetPixel(X, Y).R - Expected) > 1 Then Wrong += 1
            Next
        Next
        ' Up to 1% of the strip's area may differ by more than 1 grey level.
        Assert.InRange(Wrong, 0, StripX * StripY \ 100)
        ' Bright pixels in the strip show that text was actually unrolled.
        Assert.True(TextPixels > 1000)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
