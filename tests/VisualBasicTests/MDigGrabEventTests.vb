Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class MDigGrabEventTests

    ''' <summary>The frame number written at the top left: the pixels in white (the scene holds none).</summary>
    Private Shared Function Number(ByVal Picture As Bitmap) As String
        Dim Mask As New System.Text.StringBuilder()
        For Y As Integer = 8 To 24
            For X As Integer = 8 To 40
                Mask.Append(If(Picture.GetPixel(X, Y).R = 255, "#", "."))
            Next
        Next
        Return Mask.ToString()
    End Function

    <Fact>
    Public Sub TwentyNumberedFramesAreRecordedAndPlayedBackAtTheirRate()
        Dim Driver As New FormDriver(AddressOf MDigGrabEvent.frmExample.Main)
        Dim Live As String = Number(Driver.Snapshot("Display"))
        Assert.DoesNotContain("#", Live)

        ' Recording: the display ends on the last frame, with its number.
        Driver.Click("cmdNext")
        Assert.StartsWith("Sequence grabbed.", Driver.Text("lblComment"))
        Dim Last As String = Number(Driver.Snapshot("Display"))
        Assert.Contains("#", Last)

        Driver.Click("cmdNext")
        Dim Report As Match = Regex.Match(Driver.Text("lblComment"), "^Playing the sequence; 20 frames grabbed, at a frame rate of ([\d.]+) frames/sec \(([\d.]+) ms/frame\)")
        Assert.True(Report.Success, Driver.Text("lblComment"))
        Dim Rate As Double = Double.Parse(Report.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
        Assert.InRange(Rate, 1, 31)

        ' Playback loops over the recorded frames: seen often enough, every number shows more than
        ' once, and there are no more numbers than frames.
        Dim Seen As New Dictionary(Of String, Integer)()
        Dim Pause As New Random(32)
        For Sample As Integer = 1 To 100
            Dim Shown As String = Number(Driver.Snapshot("Display"))
            Seen(Shown) = If(Seen.ContainsKey(Shown), Seen(Shown), 0) + 1
            Thread.Sleep(Pause.Next(30))
        Next
        Dim Numbers As String() = Seen.Where(Function(S) S.Value > 1 AndAlso S.Key.Contains("#")).Select(Function(S) S.Key).ToArray()
        Assert.InRange(Numbers.Length, 10, 20)
        Assert.Contains(Last, Numbers)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
