Imports System.Drawing

Public Class MBlobAnalysisTests

    Private Shared Function Bright(ByVal Picture As Bitmap, ByVal X As Double, ByVal Y As Double) As Boolean
        Return Picture.GetPixel(CInt(X), CInt(Y)).R >= 26
    End Function

    ''' <summary>The distance from (X, Y) to the first bright pixel in the direction Angle, 0 if none within 40 pixels.</summary>
    Private Shared Function Reach(ByVal Picture As Bitmap, ByVal X As Double, ByVal Y As Double, ByVal Angle As Double) As Integer
        For R As Integer = 1 To 40
            If Bright(Picture, X + R * Math.Cos(Angle), Y + R * Math.Sin(Angle)) Then Return R
        Next
        Return 0
    End Function

    <Fact>
    Public Sub ListsAndMarksEachObjectAndCountsBoltsNutsAndWashers()
        Dim Driver As New FormDriver(AddressOf MBlobAnalysis.frmExample.Main)
        Dim Image As Bitmap = Driver.Snapshot("Display")
        Driver.Click("cmdNext")
        Dim Marked As Bitmap = Driver.Snapshot("Display")
        Dim Objects As String()() = Driver.Rows("ResultListView")

        ' bolts.mim holds ten objects. Each listed centre lies on a bolt (no hole) or in the middle
        ' of a hole: a round one in a nut, a toothed one in a washer. A mark is drawn there.
        Assert.Equal(10, Objects.Length)
        Dim Bolts As Integer = 0, Nuts As Integer = 0, Washers As Integer = 0
        For I As Integer = 0 To Objects.Length - 1
            Assert.Equal((I + 1).ToString(), Objects(I)(0))
            Dim X As Double = Double.Parse(Objects(I)(1)), Y As Double = Double.Parse(Objects(I)(2))
            If Bright(Image, X, Y) Then
                Bolts += 1
            Else
                Dim Reaches As Integer() = Enumerable.Range(0, 24).Select(Function(K) Reach(Image, X, Y, K * Math.PI / 12)).ToArray()
                Assert.DoesNotContain(0, Reaches)
                For K As Integer = 0 To 11
                    Assert.InRange(Reaches(K) - Reaches(K + 12), -1, 1)
                Next
                If Reaches.Max() - Reaches.Min() > 3 Then Washers += 1 Else Nuts += 1
            End If
            Assert.NotEqual(Image.GetPixel(CInt(X), CInt(Y)), Marked.GetPixel(CInt(X), CInt(Y)))
        Next
        Assert.Equal({3, 4, 3}, {Bolts, Nuts, Washers})

        Dim Counts As String()() = Driver.Rows("BlobListView")
        Assert.Equal({"Bolts", Bolts.ToString()}, Counts(0))
        Assert.Equal({"Nuts", Nuts.ToString()}, Counts(1))
        Assert.Equal({"Washers", Washers.ToString()}, Counts(2))
        Assert.StartsWith("There are 10 objects in the image.", Driver.Text("lblComment"))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
