Imports System.Drawing

Public Class MImageWarpTests

    Private Shared Function Grey(ByVal Picture As Bitmap, ByVal X As Integer, ByVal Y As Integer) As Integer
        Return Picture.GetPixel(X, Y).R
    End Function

    ''' <summary>True when a source pixel within Distance of (X, Y) has the value.</summary>
    Private Shared Function Near(ByVal Source As Integer(,), ByVal X As Double, ByVal Y As Double, ByVal Distance As Double, ByVal Value As Integer) As Boolean
        For SY As Integer = CInt(Math.Floor(Y - Distance)) To CInt(Math.Ceiling(Y + Distance))
            For SX As Integer = CInt(Math.Floor(X - Distance)) To CInt(Math.Ceiling(X + Distance))
                If (SX - X) ^ 2 + (SY - Y) ^ 2 <= Distance ^ 2 AndAlso Source(SY, SX) = Value Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub EachStepWarpsTheBaboonAsItsLabelSays()
        Dim Driver As New FormDriver(AddressOf MImageWarp.frmExample.Main)
        Dim Source As Integer(,) = Driver.Image("BaboonMono.mim")
        Dim Size As Integer = Source.GetLength(0)

        ' Step 2: the quadrilateral (0,0) (456,62) (333,333) (100,500) fills the square: its corners
        ' land in the square's corners, and the crossing of its diagonals, (279.3, 279.3), in the middle.
        Driver.Click("cmdNext")
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(Source(0, 0), Grey(Picture, 0, 0))
        Assert.Equal(Source(62, 456), Grey(Picture, Size - 1, 0))
        Assert.Equal(Source(333, 333), Grey(Picture, Size - 1, Size - 1))
        Assert.Equal(Source(500, 100), Grey(Picture, 0, Size - 1))
        Assert.True(Near(Source, 279.3, 279.3, 1.5, Grey(Picture, Size \ 2, Size \ 2)))

        ' Step 3: each row shifts sideways by 20 sin(0.03 y) and each column up or down by
        ' 20 sin(0.03 x), in steps of 1/32 pixel; what comes from outside the image is black.
        Driver.Click("cmdNext")
        Picture = Driver.Snapshot("Display")
        For Y As Integer = 0 To Size - 1
            For X As Integer = 0 To Size - 1
                Dim SX As Integer = CInt(CInt(32 * (X + 20 * Math.Sin(0.03 * Y))) / 32)
                Dim SY As Integer = CInt(CInt(32 * (Y + 20 * Math.Sin(0.03 * X))) / 32)
                Dim Inside As Boolean = SX >= 0 AndAlso SY >= 0 AndAlso SX < Size AndAlso SY < Size
                Assert.Equal(If(Inside, Source(SY, SX), 0), Grey(Picture, X, Y))
            Next
        Next

        ' Step 4: a sphere on a black ground, turning.
        Driver.Click("cmdNext")
        Picture = Driver.Snapshot("Display")
        Threading.Thread.Sleep(1000)
        Dim Later As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(0, Grey(Later, 5, 5))
        Assert.Equal(0, Grey(Later, Size - 5, Size - 5))
        Dim Changed As Integer = 0
        For Y As Integer = Size \ 2 - 50 To Size \ 2 + 50
            For X As Integer = Size \ 2 - 50 To Size \ 2 + 50
                If Grey(Picture, X, Y) <> Grey(Later, X, Y) Then Changed += 1
            Next
        Next
        Assert.True(Changed > 1000)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
