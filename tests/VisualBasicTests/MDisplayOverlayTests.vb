Imports System.Drawing
Imports System.Threading

Public Class MDisplayOverlayTests

    ''' <summary>The pixels of a region that match a colour test.</summary>
    Private Shared Function Count(ByVal Picture As Bitmap, ByVal Area As Rectangle, ByVal Test As Func(Of Color, Boolean)) As Integer
        ' The area's Right and Bottom are exclusive, so a 1-pixel-high rectangle scans exactly one
        ' row.
        Dim Found As Integer = 0
        For Y As Integer = Area.Top To Area.Bottom - 1
            For X As Integer = Area.Left To Area.Right - 1
                If Test(Picture.GetPixel(X, Y)) Then Found += 1
            Next
        Next
        Return Found
    End Function

    ''' <summary>The pixels (every second one each way) that differ between two pictures.</summary>
    Private Shared Function Differ(ByVal First As Bitmap, ByVal Second As Bitmap) As Integer
        ' Samples every second pixel each way; Second must be at least as large as First.
        Dim Found As Integer = 0
        For Y As Integer = 0 To First.Height - 1 Step 2
            For X As Integer = 0 To First.Width - 1 Step 2
                If First.GetPixel(X, Y) <> Second.GetPixel(X, Y) Then Found += 1
            Next
        Next
        Return Found
    End Function

    ''' <summary>
    ''' The graphic contexts' text framed by a rectangle in their colour, centred 2 pixels left of each
    ''' upper quarter point; the GDI centre lines in blue, and its red and yellow text at the lower quarter points.
    ''' </summary>
    Private Shared Sub AssertAnnotations(ByVal Picture As Bitmap)
        Dim W As Integer = Picture.Width, H As Integer = Picture.Height
        ' Each graphic context is given as its quarter point across the picture and its colour;
        ' for W = 640 these are 160 (lime) and 480 (cyan).
        For Each Context As Tuple(Of Integer, Color) In {Tuple.Create(W \ 4, Color.Lime), Tuple.Create(W * 3 \ 4, Color.Cyan)}
            ' The search area is a 160 by 60 box centred on the quarter point, at a quarter of the
            ' height.
            Dim Area As New Rectangle(Context.Item1 - 80, H \ 4 - 30, 160, 60)
            Dim Drawn As Func(Of Color, Boolean) = Function(C) C.ToArgb() = Context.Item2.ToArgb()
            ' Only the frame's horizontal edges have more than 100 pixels of the colour in one
            ' row, and only its vertical edges have more than 15 in one column. The text rows and
            ' columns fall below these limits, so exactly two of each must be found.
            Dim Rows As Integer() = Enumerable.Range(Area.Top, Area.Height).Where(Function(Y) Count(Picture, New Rectangle(Area.Left, Y, Area.Width, 1), Drawn) > 100).ToArray()
            Dim Columns As Integer() = Enumerable.Range(Area.Left, Area.Width).Where(Function(X) Count(Picture, New Rectangle(X, Area.Top, 1, Area.Height), Drawn) > 15).ToArray()
            Assert.Equal(2, Rows.Length)
            Assert.Equal(2, Columns.Length)
            ' The edge midpoints give the frame's centre. For W = 640 the columns must average
            ' 158, two pixels left of 160.
            Assert.Equal(Context.Item1 - 2, (Columns(0) + Columns(1)) \ 2)
            Assert.Equal(H \ 4, (Rows(0) + Rows(1)) \ 2)
            ' The text inside the frame.
            Assert.True(Count(Picture, Rectangle.FromLTRB(Columns(0) + 1, Rows(0) + 1, Columns(1), Rows(1)), Drawn) > 100)
        Next
        ' Every pixel of the middle row and of the middle column must be pure blue, so the lines
        ' span the whole picture.
        Assert.Equal(W, Count(Picture, New Rectangle(0, H \ 2, W, 1), Function(C) C.ToArgb() = Color.Blue.ToArgb()))
        Assert.Equal(H, Count(Picture, New Rectangle(W \ 2, 0, 1, H), Function(C) C.ToArgb() = Color.Blue.ToArgb()))
        ' Strongly red text must show around the lower-left quarter point, and yellow text around
        ' the lower-right one.
        Assert.True(Count(Picture, New Rectangle(W \ 4 - 70, H * 3 \ 4 - 10, 140, 20), Function(C) C.R > 200 AndAlso C.G < 40 AndAlso C.B < 40) > 150)
        Assert.True(Count(Picture, New Rectangle(W * 3 \ 4 - 70, H * 3 \ 4 - 10, 140, 20), Function(C) C.R > 200 AndAlso C.G > 200 AndAlso C.B < 40) > 150)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub TheOverlayHoldsBothAnnotations(ByVal Cameras As Integer)
        ' The camera count comes from EXAMPLE_CAMERAS. The old value is restored in Finally, so
        ' later tests see the environment as it was.
        Dim Before As String = Environment.GetEnvironmentVariable("EXAMPLE_CAMERAS")
        Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", Cameras.ToString())
        Try
            Dim Driver As New FormDriver(AddressOf MDisplayOverlay.frmExample.Main)
            Assert.StartsWith("Displaying an image with overlay annotations.", Driver.Text("lblComment"))
            Dim Picture As Bitmap = Driver.Snapshot("Display")
            AssertAnnotations(Picture)

            ' With no camera, the display shows the still image under the overlay.
            If Cameras = 0 Then
                ' Board.mim shows where the overlay lets it through.
                Dim Board As Integer(,) = Driver.Image("Board.mim")
                Assert.Equal(Board.GetLength(1), Picture.Width)
                Assert.Equal(Board.GetLength(0), Picture.Height)
                For Each Point As Point In {New Point(5, 5), New Point(100, 300), New Point(400, 200)}
                    ' At these points the overlay draws nothing, so each one shows the image's
                    ' grey as equal red, green and blue.
                    Assert.Equal(Color.FromArgb(Board(Point.Y, Point.X), Board(Point.Y, Point.X), Board(Point.Y, Point.X)), Picture.GetPixel(Point.X, Point.Y))
                Next
            Else
                ' Live video under the overlay, frozen by Next.
                Assert.Equal(640, Picture.Width)
                ' While video is live, two snapshots 300 ms apart differ. After Next, two such
                ' snapshots must be identical, and the annotations must still be drawn.
                Thread.Sleep(300)
                Assert.True(Differ(Picture, Driver.Snapshot("Display")) > 1000)
                Driver.Click("cmdNext")
                Assert.StartsWith("Displaying the last grabbed image.", Driver.Text("lblComment"))
                Picture = Driver.Snapshot("Display")
                Thread.Sleep(300)
                Assert.Equal(0, Differ(Picture, Driver.Snapshot("Display")))
                AssertAnnotations(Picture)
            End If

            ' The last Next closes the form, and Sub Main returns.
            Driver.Click("cmdNext")
            Assert.True(Driver.Ended())
        Finally
            Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", Before)
        End Try
    End Sub

End Class
