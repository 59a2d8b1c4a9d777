Imports System.Drawing

Public Class MMeasurementTests

    <Fact>
    Public Sub MeasuresTheLeadThenThePinRow()
        Dim Driver As New FormDriver(AddressOf MMeasurement.frmExample.Main)
        Driver.Click("cmdNext")

        ' Lead.mim: a lead 17.5 pixels wide at 76 degrees whose middle line passes through
        ' (163.4, 110), the middle of the highlighted box's height; its middle is marked in yellow.
        Dim Lead As String()() = Driver.Rows("listResults")
        Assert.Equal({"Position", "Width", "Angle"}, Lead.Select(Function(Row) Row(0)).ToArray())
        Dim Position As Double() = FormDriver.Numbers(Lead(0)(1))
        Assert.InRange(Position(0), 163.2, 163.6)
        Assert.InRange(Position(1), 109.8, 110.2)
        Assert.InRange(FormDriver.Numbers(Lead(1)(1))(0), 17.3, 17.7)
        Assert.InRange(FormDriver.Numbers(Lead(2)(1))(0), 75.8, 76.2)
        Assert.StartsWith("The stripe in the image is at position 163.4", Driver.Text("lblComment"))
        Assert.Equal(Color.Yellow.ToArgb(), Driver.Snapshot("Display").GetPixel(163, 110).ToArgb())

        ' Chip.mim: eight pins 9.5 pixels thick, 23.5 apart, level; each middle is marked in yellow.
        Driver.Click("cmdNext")
        Assert.Empty(Driver.Rows("listResults"))
        Driver.Click("cmdNext")
        Dim Pins As String()() = Driver.Rows("listResults")
        Assert.Equal({"Average angle", "Average width", "Average spacing"}, Pins.Select(Function(Row) Row(0)).ToArray())
        Assert.InRange(FormDriver.Numbers(Pins(0)(1))(0), -0.2, 0.2)
        Assert.InRange(FormDriver.Numbers(Pins(1)(1))(0), 9.3, 9.7)
        Assert.InRange(FormDriver.Numbers(Pins(2)(1))(0), 23.3, 23.7)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        For K As Integer = 0 To 7
            Assert.Equal(Color.Yellow.ToArgb(), Picture.GetPixel(125, CInt(Math.Floor(37 + 23.5 * K))).ToArgb())
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
