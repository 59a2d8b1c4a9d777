Imports System.Drawing

Public Class MMetrologyTests

    ''' <summary>The value column: each number rounded to 2 places as the list shows it.</summary>
    Private Shared Function Values(ByVal Driver As FormDriver) As Double()
        Return Driver.Rows("listResults").SelectMany(Function(Row) Row(2).Split(","c)).Select(Function(Word) Double.Parse(Word)).ToArray()
    End Function

    Private Shared Sub AssertNear(ByVal Expected As Double(), ByVal Actual As Double(), ByVal Tolerance As Double)
        Assert.Equal(Expected.Length, Actual.Length)
        For K As Integer = 0 To Expected.Length - 1
            Assert.InRange(Actual(K), Expected(K) - Tolerance, Expected(K) + Tolerance)
        Next
    End Sub

    ''' <summary>True where the colour is drawn on row Y between X0 and X1.</summary>
    Private Shared Function Drawn(ByVal Picture As Bitmap, ByVal Shade As Color, ByVal X0 As Integer, ByVal X1 As Integer, ByVal Y As Integer) As Boolean
        Return Enumerable.Range(X0, X1 - X0 + 1).Any(Function(X) Picture.GetPixel(X, Y).ToArgb() = Shade.ToArgb())
    End Function

    <Fact>
    Public Sub MeasuresTheFeaturesAndChecksTheTolerancesThenPlacesThemOnTheFoundHook()
        Dim Driver As New FormDriver(AddressOf MMetrology.frmExample.Main)

        ' SingleModel.mim: circles of radius 10 at (60, 200) and 22 at (280, 180); the L-shaped part's left
        ' edge is upright, 5.2 degrees off square to the line between the circles.
        Driver.Click("cmdNext")
        Assert.True(Drawn(Driver.Snapshot("Display"), Color.Blue, 278, 282, 144))
        Driver.Click("cmdNext")
        Assert.Equal({"First Measured Circle:", "Second Measured Circle:", "Measured Segment:", "Constructed Segment:"}, Driver.Rows("listResults").Select(Function(Row) Row(0)).ToArray())
        AssertNear({10, 22, 47, 221}, Values(Driver), 0.5)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.True(Drawn(Picture, Color.Magenta, 299, 305, 180))
        Assert.False(Drawn(Picture, Color.Blue, 278, 282, 144))
        Driver.Click("cmdNext")
        Assert.Equal({"Status", "Passed"}, Driver.Rows("listResults")(0).Skip(1).ToArray())
        AssertNear({5.3}, {Double.Parse(Driver.Rows("listResults")(1)(2))}, 0.3)
        Assert.True(Drawn(Driver.Snapshot("Display"), Color.Lime, 168, 172, 190))

        ' Hook.tif, a quarter of a millimetre a pixel: the hook turned 8 degrees counter-clockwise about (165, 125),
        ' 5 pixels right of and below where the regions expect it: holes of radius 4.5 and 6.25 mm 21.25 mm apart,
        ' a bar 6 mm thick.
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        AssertNear({4.5, 6.25}, Values(Driver).Take(2).ToArray(), 0.03)
        Driver.Click("cmdNext")
        Dim Tolerances As String()() = Driver.Rows("listResults")
        Assert.Equal({"Distance Tolerance:", "Distance Tolerance:", "Parallelism Tolerance:", "Parallelism Tolerance:",
                      "Distance Tolerance:", "Distance Tolerance:", "Radius Tolerance:", "Radius Tolerance:"}, Tolerances.Select(Function(Row) Row(0)).ToArray())
        Assert.Equal("Failed", Tolerances(4)(2))
        ' Each tolerance is drawn in its status's colour: the distance between the circles passes, the failed
        ' one's edges are red.
        Picture = Driver.Snapshot("Display")
        Assert.True(Drawn(Picture, Color.Lime, 138, 142, 128))
        Assert.True(Drawn(Picture, Color.Red, 120, 124, 178))
        AssertNear({6.06}, {Double.Parse(Tolerances(5)(2))}, 0.02)

        ' The hook found, the regions follow it: the bar is now measured square across.
        Driver.Click("cmdNext")
        Assert.StartsWith("An image model has been defined and found", Driver.Text("lblComment"))
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        AssertNear({4.5, 6.25, 31.75, 31.75}, Values(Driver).Take(4).ToArray(), 0.15)
        Driver.Click("cmdNext")
        Tolerances = Driver.Rows("listResults")
        Assert.All(Enumerable.Range(0, 4).Select(Function(K) Tolerances(2 * K)(2)), Sub(Status) Assert.Equal("Passed", Status))
        AssertNear({21.25, 0, 6, 6.25}, Enumerable.Range(0, 4).Select(Function(K) Double.Parse(Tolerances(2 * K + 1)(2))).ToArray(), 0.03)

        Driver.Click("cmdNext")
        Assert.Empty(Driver.Rows("listResults"))
        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
