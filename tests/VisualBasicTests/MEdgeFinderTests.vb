Imports System.Drawing

Public Class MEdgeFinderTests

    ''' <summary>True when a pixel within 2 of (X, Y) on the display shows the colour.</summary>
    Private Shared Function Marked(ByVal Picture As Bitmap, ByVal X As Integer, ByVal Y As Integer, ByVal Colour As Color) As Boolean
        For DY As Integer = -2 To 2
            For DX As Integer = -2 To 2
                If Picture.GetPixel(X + DX, Y + DY).ToArgb() = Colour.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub ListsTheMeanDiameterOfEachSeal()
        ' Seals.mim: four ring seals (outer diameters 90, 76, 96 and 64; the first centred at
        ' (70, 70) with a hole 54 across and a speck in it) and two thin scratches: 11 edges.
        Dim Driver As New FormDriver(AddressOf MEdgeFinder.frmExample.Main)
        Driver.Click("cmdNext")
        Assert.StartsWith("11 edges were found in the image.", Driver.Text("lblComment"))
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.True(Marked(Picture, 25, 70, Color.Lime))
        Assert.True(Marked(Picture, 43, 70, Color.Lime))
        Assert.True(Marked(Picture, 145, 133, Color.Lime))

        ' The scratches, the holes and the speck are no longer drawn; the outer contours are.
        Driver.Click("cmdNext")
        Picture = Driver.Snapshot("Display")
        Assert.True(Marked(Picture, 25, 70, Color.Lime))
        Assert.False(Marked(Picture, 43, 70, Color.Lime))
        Assert.False(Marked(Picture, 145, 133, Color.Lime))
        Assert.False(Marked(Picture, 66, 72, Color.Lime))

        Driver.Click("cmdNext")
        Assert.StartsWith("The mean diameter of the 4 outer edges", Driver.Text("lblComment"))
        Dim Rows As String()() = Driver.Run(Function() CType(Driver.Form.Controls("listResults"), ListView).Items.Cast(Of ListViewItem)() _
            .Select(Function(Row) {Row.Text, Row.SubItems(1).Text}).ToArray())
        Assert.Equal({"1", "2", "3", "4"}, Rows.Select(Function(Row) Row(0)).ToArray())
        Dim Diameters As Double() = Rows.Select(Function(Row) Double.Parse(Row(1))).OrderBy(Function(D) D).ToArray()
        Dim Drawn As Double() = {64, 76, 90, 96}
        For I As Integer = 0 To 3
            Assert.InRange(Diameters(I), Drawn(I) - 0.5, Drawn(I) + 0.5)
        Next
        Assert.True(Marked(Driver.Snapshot("Display"), 70, 70, Color.Red))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
