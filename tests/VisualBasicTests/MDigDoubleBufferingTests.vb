Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class MDigDoubleBufferingTests

    ''' <summary>
    ''' Averages the red channel over every fourth pixel in each direction.
    ''' </summary>
    Private Shared Function Mean(ByVal Picture As Bitmap) As Double
        Dim Sum As Double = 0
        For Y As Integer = 0 To Picture.Height - 1 Step 4
            For X As Integer = 0 To Picture.Width - 1 Step 4
                Sum += Picture.GetPixel(X, Y).R
            Next
        Next
        ' The divisor is the number of sampled points: a 640 by 480 picture gives (480 + 3) \ 4 =
        ' 120 rows times (640 + 3) \ 4 = 160 columns.
        Return Sum / (((Picture.Height + 3) \ 4) * ((Picture.Width + 3) \ 4))
    End Function

    <Fact>
    Public Sub ProcessedFramesShowInvertedAndTheRateFollowsTheCamera()
        Dim Driver As New FormDriver(AddressOf MDigDoubleBuffering.frmExample.Main)
        ' The pauses let the live grab run, so the two snapshots are taken about half a second
        ' apart.
        Thread.Sleep(500)
        Dim Live As Bitmap = Driver.Snapshot("Display")
        Thread.Sleep(500)
        ' The live view moves.
        Dim Later As Bitmap = Driver.Snapshot("Display"), Moved As Integer = 0
        For Y As Integer = 0 To Live.Height - 1 Step 4
            For X As Integer = 0 To Live.Width - 1 Step 4
                If Live.GetPixel(X, Y) <> Later.GetPixel(X, Y) Then Moved += 1
            Next
        Next
        Assert.True(Moved > 1000)

        Driver.Click("cmdNext")
        ' The pause between the two Next clicks lets frames accumulate, so the report counts more
        ' than 10 frames.
        Thread.Sleep(1500)
        Driver.Click("cmdNext")
        Dim Inverted As Bitmap = Driver.Snapshot("Display")

        ' The last processed frame, inverted: the mean grey turns over, and the frame counter, written
        ' in white before the inversion, stands in black at the top left.
        Assert.InRange(Mean(Live) + Mean(Inverted), 245, 265)
        ' Inverting turns a grey v into 255 - v, so the two means should add up to about 255; the
        ' shown frame is also brighter on average than the live one.
        Assert.True(Mean(Inverted) - Mean(Live) > 20)
        Dim Black As Integer = 0
        ' This is the area where the counter is written. The live frame has no zero there, so any
        ' black pixel in the inverted picture comes from the counter.
        For Y As Integer = 8 To 24
            For X As Integer = 8 To 40
                If Inverted.GetPixel(X, Y).R = 0 Then Black += 1
                Assert.True(Live.GetPixel(X, Y).R > 0)
            Next
        Next
        Assert.True(Black > 10)

        Dim Report As Match = Regex.Match(Driver.Text("lblComment"), "^(\d+) frames grabbed, at a frame rate of ([\d.]+) frames/sec \(([\d.]+) ms/frame \)\.")
        Assert.True(Report.Success, Driver.Text("lblComment"))
        ' The rate is parsed with the invariant culture because the comment writes it with a dot.
        Assert.True(CInt(Report.Groups(1).Value) > 10)
        ' A positive rate, no faster than the camera's 30 frames a second.
        Assert.InRange(Double.Parse(Report.Groups(2).Value, Globalization.CultureInfo.InvariantCulture), 1, 31)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
