Imports System.Drawing

Public Class MMeasurementTests

    Private Shared Function Rows(ByVal Driver As FormDriver) As String()()
        Return Driver.Run(Function() CType(Driver.Form.Controls("listResults"), ListView).Items.Cast(Of ListViewItem)() _
            .Select(Function(Row) Row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(Cell) Cell.Text).ToArray()).ToArray())
    End Function

    ''' <summary>The numbers in a cell of the list, in the order they are written.</summary>
    Private Shared Function Numbers(ByVal Text As String) As Double()
        Return Text.Replace("(", " ").Replace(")", " ").Split({" "c}, StringSplitOptions.RemoveEmptyEntries) _
            .Select(Function(Word) Word.TrimEnd(","c)).Where(Function(Word) Double.TryParse(Word, 0.0)).Select(Function(Word) Double.Parse(Word)).ToArray()
    End Function

    <Fact>
    Public Sub MeasuresTheLeadThenThePinRow()
        Dim Driver As New FormDriver(AddressOf MMeasurement.frmExample.Main)
        Driver.Click("cmdNext")

        ' Lead.mim: a lead 17.5 pixels wide at 76 degrees whose middle line passes through
        ' (163.4, 110), the middle of the highlighted box's height; its middle is marked in yellow.
        Dim Lead As String()() = Rows(Driver)
        Assert.Equal({"Position", "Width", "Angle"}, Lead.Select(Function(Row) Row(0)).ToArray())
        Dim Position As Double() = Numbers(Lead(0)(1))
        Assert.InRange(Position(0), 163.2, 163.6)
        Assert.InRange(Position(1), 109.8, 110.2)
        Assert.InRange(Numbers(Lead(1)(1))(0), 17.3, 17.7)
        Assert.InRange(Numbers(Lead(2)(1))(0), 75.8, 76.2)
        Assert.StartsWith("The stripe in the image is at position 163.4", Driver.Text("lblComment"))
        Assert.Equal(Color.Yellow.ToArgb(), Driver.Snapshot("Display").GetPixel(163, 110).ToArgb())

        ' Chip.mim: eight pins 9.5 pixels thick, 23.5 apart, level; each middle is marked in yellow.
        Driver.Click("cmdNext")
        Assert.Empty(Rows(Driver))
        Driver.Click("cmdNext")
        Dim Pins As String()() = Rows(Driver)
        Assert.Equal({"Average angle", "Average width", "Average spacing"}, Pins.Select(Function(Row) Row(0)).ToArray())
        Assert.InRange(Numbers(Pins(0)(1))(0), -0.2, 0.2)
        Assert.InRange(Numbers(Pins(1)(1))(0), 9.3, 9.7)
        Assert.InRange(Numbers(Pins(2)(1))(0), 23.3, 23.7)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        For K As Integer = 0 To 7
            Assert.Equal(Color.Yellow.ToArgb(), Picture.GetPixel(125, CInt(Math.Floor(37 + 23.5 * K))).ToArgb())
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
