Imports System.Drawing
Imports System.Text.RegularExpressions

Public Class MDigAutoFocusTests

    ''' <summary>The pixels the picture shows otherwise than the image holds them.</summary>
    Private Shared Function Differing(ByVal Picture As Bitmap, ByVal Source As Integer(,)) As Integer
        Dim Count As Integer = 0
        For Y As Integer = 0 To Source.GetLength(0) - 1
            For X As Integer = 0 To Source.GetLength(1) - 1
                If Picture.GetPixel(X, Y).R <> Source(Y, X) Then Count += 1
            Next
        Next
        Return Count
    End Function

    <Fact>
    Public Sub TheFocusSearchSettlesOnTheSharpPosition()
        Dim Driver As New FormDriver(AddressOf MDigAutoFocus.frmExample.Main)
        Dim Source As Integer(,) = Driver.Image("BaboonMono.mim")
        ' At position 10 the baboon is blurred by 40 smoothing passes.
        Assert.Equal(10, CType(Driver.Control("trbFocusPosition"), TrackBar).Value)
        Assert.True(Differing(Driver.Snapshot("Display"), Source) > Source.Length \ 2)

        ' Each lens move shows while the search runs: the display repaints at each position the slider shows.
        Dim Shown As New List(Of Integer)
        Dim Slider As TrackBar = CType(Driver.Control("trbFocusPosition"), TrackBar)
        AddHandler Driver.Control("Display").Paint, Sub() If Driver.Form.Controls("lblComment").Text = "Autofocusing..." Then Shown.Add(Slider.Value)
        Driver.Click("cmdNext")
        Assert.True(Shown.Distinct().Count() > 5, String.Join(",", Shown))
        Dim Report As Match = Regex.Match(Driver.Text("lblComment"), "^The best focus position is (\d+)\r\nThe best focus position found in (\d+) iterations\.")
        Assert.True(Report.Success, Driver.Text("lblComment"))
        Assert.Equal("50", Report.Groups(1).Value)
        Assert.InRange(CInt(Report.Groups(2).Value), 5, 30)
        Assert.Equal(50, CType(Driver.Control("trbFocusPosition"), TrackBar).Value)
        ' At the sharp position the image is the baboon itself.
        Assert.Equal(0, Differing(Driver.Snapshot("Display"), Source))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
