Imports System.Drawing

Public Class MPatternMatchingTests

    ''' <summary>The numbers of the list's one row, units left out.</summary>
    Private Shared Function Row(ByVal Driver As FormDriver) As Double()
        Return Driver.Run(Function() CType(Driver.Form.Controls("listResults"), ListView).Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)() _
            .Select(Function(Cell) Double.Parse(Cell.Text.Replace(" ms", "").Replace("%", ""))).ToArray())
    End Function

    <Fact>
    Public Sub FindsTheShiftedModelTheRotatedModelAndTheAutomaticModel()
        Dim Driver As New FormDriver(AddressOf MPatternMatching.frmExample.Main)

        ' The board moved by (4.5, 7.5): shift found, its error in X and Y, score.
        Driver.Click("cmdNext")
        Dim Shift As Double() = Row(Driver)
        Assert.InRange(Shift(0), 4.4, 4.6)
        Assert.InRange(Shift(1), 7.4, 7.6)
        Assert.InRange(Shift(2), 0, 0.1)
        Assert.InRange(Shift(3), 0, 0.1)
        Assert.InRange(Shift(4), 90, 100)
        ' The cross marks the model's centre, (160 + 31.5, 80 + 31.5) moved by the shift.
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(Color.White.ToArgb(), Picture.GetPixel(196 + 10, 119).ToArgb())
        Assert.Equal(Color.White.ToArgb(), Picture.GetPixel(196, 119 - 10).ToArgb())

        ' Rotated from +10 to -10 degrees, the model is found each time, at the place and angle.
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        Assert.StartsWith("The model was found 21 times.", Driver.Text("lblComment"))
        Dim Errors As Double() = Row(Driver)
        Assert.InRange(Errors(0), 0, 0.1)
        Assert.InRange(Errors(1), 0, 0.1)
        Assert.InRange(Errors(2), 0, 0.1)

        ' The wafer image was moved by (6, 4).
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        Dim Auto As Double() = Row(Driver)
        Assert.InRange(Auto(0), 5.9, 6.1)
        Assert.InRange(Auto(1), 3.9, 4.1)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
