Imports System.Drawing

Public Class MAppStartTests

    Private Shared Function Lit(ByVal Picture As Bitmap, ByVal X As Integer, ByVal Y As Integer) As Boolean
        Return Picture.GetPixel(X, Y).R > 128
    End Function

    <Fact>
    Public Sub ShowsWelcomeTextAndThreeBoxesThenNextEnds()
        Dim Driver As New FormDriver(AddressOf MAppStart.frmExample.Main)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(512, Picture.Width)

        ' The three outlines, each inset 20 pixels, and black inside and between them.
        Dim Boxes = {New Rectangle(21, 151, 459, 189), New Rectangle(41, 171, 419, 149), New Rectangle(61, 191, 379, 109)}
        For Each Box In Boxes
            For X As Integer = Box.Left To Box.Right
                Assert.True(Lit(Picture, X, Box.Top) AndAlso Lit(Picture, X, Box.Bottom))
            Next
            For Y As Integer = Box.Top To Box.Bottom
                Assert.True(Lit(Picture, Box.Left, Y) AndAlso Lit(Picture, Box.Right, Y))
            Next
            Assert.False(Lit(Picture, Box.Left + 10, Box.Top + 10))
        Next

        ' The welcome text near the graphic context's position, on black.
        Dim TextPixels As Integer = 0
        For Y As Integer = 0 To 150
            For X As Integer = 0 To 511
                If Lit(Picture, X, Y) Then
                    Assert.InRange(X, 176, 400)
                    Assert.InRange(Y, 96, 130)
                    TextPixels += 1
                End If
            Next
        Next
        Assert.True(TextPixels > 50)
        Assert.False(Lit(Picture, 5, 370))

        ' Next closes the form on the following Idle, and the program ends.
        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
