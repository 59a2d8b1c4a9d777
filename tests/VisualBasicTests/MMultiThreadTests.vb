Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class MMultiThreadTests

    ''' <summary>The number of pixels of a quadrant of the display (0 top left, 1 top right, 2 bottom left, 3 bottom right) that differ between two pictures.</summary>
    Private Shared Function Changed(ByVal Before As Bitmap, ByVal After As Bitmap, ByVal Quadrant As Integer) As Integer
        Dim Count As Integer = 0
        For Y As Integer = 0 To 191
            For X As Integer = 0 To 255
                Dim PX As Integer = X + 256 * (Quadrant Mod 2), PY As Integer = Y + 192 * (Quadrant \ 2)
                If Before.GetPixel(PX, PY) <> After.GetPixel(PX, PY) Then Count += 1
            Next
        Next
        Return Count
    End Function

    ''' <summary>Runs the threads for a while; returns the display before and during, and the four counts.</summary>
    Private Shared Function Run(ByVal Driver As FormDriver, ByRef During As Bitmap, ByRef Counts As Integer()) As Bitmap
        Dim Before As Bitmap = Driver.Snapshot("Display")
        Driver.Click("cmdNext")
        Assert.StartsWith("Processing done in loops.", Driver.Text("lblComment"))
        Thread.Sleep(2000)
        During = Driver.Snapshot("Display")
        Driver.Click("cmdNext")
        Counts = Regex.Matches(Driver.Text("lblComment"), "done ?: (\d+)").Cast(Of Match)().Select(Function(M) Integer.Parse(M.Groups(1).Value)).ToArray()
        Assert.Equal(4, Counts.Length)
        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
        Return Before
    End Function

    <Fact>
    Public Sub TheFourQuadrantsChangeAndThePairsCountTogether()
        Dim Driver As New FormDriver(AddressOf MMultiThread.frmExample.Main)
        Dim During As Bitmap = Nothing, Counts As Integer() = Nothing
        Dim Before As Bitmap = Run(Driver, During, Counts)
        For Quadrant As Integer = 0 To 3
            Assert.True(Changed(Before, During, Quadrant) > 5000, "quadrant " & Quadrant)
            ' Its counter shows white digits on black at its top left.
            Assert.Contains(Color.FromArgb(255, 255, 255).ToArgb(), Enumerable.Range(0, 20 * 12).Select(Function(I) During.GetPixel(256 * (Quadrant Mod 2) + I Mod 20, 192 * (Quadrant \ 2) + I \ 20).ToArgb()))
        Next
        ' Top left, bottom left, top right, bottom right: each thread runs once for each run of its partner.
        Assert.True(Counts(0) > 10 AndAlso Counts(2) > 10, String.Join(",", Counts))
        Assert.InRange(Counts(0) - Counts(1), 0, 1)
        Assert.InRange(Counts(3) - Counts(2), 0, 1)
    End Sub

    ''' <summary>The edition check answers Lite; the test itself chooses the full edition before the threads start.</summary>
    <Fact>
    Public Sub TheFullEditionRotatesTheLeftImageAndFindsTheEdgesOfTheRightOne()
        Dim Driver As New FormDriver(AddressOf MMultiThread.frmExample.Main)
        GetType(MMultiThread.frmExample).GetField("UseActiveMILLite", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Driver.Form, False)
        Dim During As Bitmap = Nothing, Counts As Integer() = Nothing
        Dim Before As Bitmap = Run(Driver, During, Counts)
        Assert.True(Counts(0) > 10, String.Join(",", Counts))
        ' The bottom left shows the (rotated) bird; the edges of the flat painting are dark but for its outlines.
        Assert.True(Changed(Before, During, 2) > 256 * 192 / 2)
        Dim Dark As Integer = 0
        For Y As Integer = 0 To 191
            For X As Integer = 0 To 255
                If During.GetPixel(256 + X, 192 + Y).GetBrightness() < 0.1 Then Dark += 1
            Next
        Next
        Assert.True(Dark > 256 * 192 / 2, "edges: " & Dark)
    End Sub

End Class
