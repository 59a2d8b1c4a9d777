Imports System.Drawing

Public Class MCalibrationTests

    Private Shared Sub AssertNear(ByVal Expected As Double(), ByVal Actual As Double(), ByVal Tolerance As Double)
        Assert.Equal(Expected.Length, Actual.Length)
        For K As Integer = 0 To Expected.Length - 1
            Assert.InRange(Actual(K), Expected(K) - Tolerance, Expected(K) + Tolerance)
        Next
    End Sub

    <Fact>
    Public Sub CalibratesThenMeasuresTheBoardAndTheCirclesInCentimetres()
        Dim Driver As New FormDriver(AddressOf MCalibration.frmExample.Main)

        ' CalGrid.mim: 13 x 10 dots 1 cm (22 pixels) apart, seen through a lens that pulls the corners
        ' in; corrected, the corner dots are back on the square grid around the middle.
        Dim Grid As Integer(,) = Driver.Image("CalGrid.mim")
        Assert.True(Grid(218, 291) > 200)
        Driver.Click("cmdNext")
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        For Each Dot As Point In {New Point(28, 21), New Point(291, 21), New Point(28, 218), New Point(291, 218), New Point(159, 108)}
            Assert.True(Picture.GetPixel(Dot.X, Dot.Y).R < 100)
        Next

        ' CalBoard.mim: a board 8 cm wide and 6.5 cm high, through the same lens.
        Driver.Click("cmdNext")
        Dim Board As String()() = Driver.Rows("listResults")
        Assert.Equal({"Calibrated unit :", "Uncalibrated unit :"}, Board.Select(Function(Row) Row(0)).ToArray())
        AssertNear({8.0, 6.5}, {FormDriver.Numbers(Board(0)(1))(0), FormDriver.Numbers(Board(0)(2))(0)}, 0.05)
        Assert.EndsWith(" pixels", Board(1)(1))

        ' CalGridOriginal.mim: dots 1 cm apart seen by a camera at (0.34, -15.66, -55.09) cm; CalObjOriginal.mim:
        ' circles of radius 1.75 and 2 cm at heights -0.175 and -4.175 cm.
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        AssertNear({0.34, -15.66, -55.09}, FormDriver.Numbers(Driver.Rows("listResults")(0)(1)), 0.3)
        Driver.Click("cmdNext")
        AssertNear({1.75, 2.0}, Driver.Rows("listResults").Select(Function(Row) Double.Parse(Row(2))).ToArray(), 0.01)

        ' The camera moved by 1 and 0.3 cm along its axes and turned 12 degrees about its own axis; CalObjMoved.mim
        ' shows the circles it then sees.
        Driver.Click("cmdNext")
        AssertNear({1.3, -15.32, -55.34}, FormDriver.Numbers(Driver.Rows("listResults")(0)(1)), 0.3)
        Driver.Click("cmdNext")
        AssertNear({1.75, 2.0}, Driver.Rows("listResults").Select(Function(Row) Double.Parse(Row(2))).ToArray(), 0.01)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
