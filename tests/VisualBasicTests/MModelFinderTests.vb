Imports System.Drawing

Public Class MModelFinderTests

    ''' <summary>The list's rows as numbers: result, model, X, Y, angle, scale, score.</summary>
    Private Shared Function Rows(ByVal Driver As FormDriver) As Double()()
        Return Driver.Run(Function() CType(Driver.Form.Controls("listResults"), ListView).Items.Cast(Of ListViewItem)() _
            .Select(Function(Row) Row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(Cell) Double.Parse(Cell.Text)).ToArray()).ToArray())
    End Function

    ''' <summary>Whether a row lists the model at the place, angle (either way round) and scale given.</summary>
    Private Shared Function Lists(ByVal Row As Double(), ByVal Model As Integer, ByVal X As Double, ByVal Y As Double, ByVal Angle As Double, ByVal Scale As Double) As Boolean
        Dim Turn As Double = Math.Abs(Row(4) - Angle) Mod 360
        Return Row(1) = Model AndAlso Math.Abs(Row(2) - X) < 1 AndAlso Math.Abs(Row(3) - Y) < 1 AndAlso Math.Min(Turn, 360 - Turn) < 1 AndAlso Math.Abs(Row(5) - Scale) < 0.02
    End Function

    <Fact>
    Public Sub FindsTheModelAndEachOfTheThreeModelsWhereTheTargetsShowThem()
        Dim Driver As New FormDriver(AddressOf MModelFinder.frmExample.Main)

        ' SingleTarget.mim shows the model turned by 32 degrees about (200, 130).
        Driver.Click("cmdNext")
        Dim Found As Double()() = Rows(Driver)
        Assert.Single(Found)
        Assert.True(Lists(Found(0), 1, 200, 130, 32, 1))
        Assert.InRange(Found(0)(6), 90, 100)

        ' MultipleTarget.mim: the first model twice (once 10% larger), the second twice (once faint,
        ' once partly hidden), the third once under a highlight; each drawn in its model's colour.
        Driver.Click("cmdNext")
        Driver.Click("cmdNext")
        Found = Rows(Driver)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Dim Shown As Double(,) = {{1, 70, 62, 120, 1}, {1, 290, 170, 300, 1.1}, {2, 185, 62, 45, 1}, {2, 70, 180, 200, 1}, {3, 180, 178, 80, 1}}
        Dim Colours As Color() = {Color.Red, Color.Lime, Color.Blue}
        Assert.Equal(5, Found.Length)
        For i As Integer = 0 To 4
            Dim Model As Integer = CInt(Shown(i, 0)), X As Integer = CInt(Shown(i, 1)), Y As Integer = CInt(Shown(i, 2))
            Dim Angle As Double = Shown(i, 3), Scale As Double = Shown(i, 4)
            Assert.Single(Found.Where(Function(Row) Lists(Row, Model, X, Y, Angle, Scale)))
            Assert.Equal(Colours(Model - 1).ToArgb(), Picture.GetPixel(X, Y).ToArgb())
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
