Imports System.Drawing

''' <summary>
''' Checks the segmentation example. The test builds its own pill mask from the source grey levels
''' and reads each step's display as a strictly black-and-white Mask. Regions counts the 4-connected
''' white areas, which should go from six touching groups to nine separate pills once the cuts are
''' drawn.
''' </summary>
Public Class MImageSegmentationTests

    ''' <summary>Where the display shows white, as Lit(y, x); every pixel must be black or white.</summary>
    Private Shared Function Mask(ByVal Picture As Bitmap) As Boolean(,)
        ' The array is indexed (y, x), the same layout as the pixel arrays from Driver.Image.
        Dim Lit(Picture.Height - 1, Picture.Width - 1) As Boolean
        For Y As Integer = 0 To Picture.Height - 1
            For X As Integer = 0 To Picture.Width - 1
                Dim Value As Integer = Picture.GetPixel(X, Y).R
                ' Any grey pixel fails the test, so later comparisons can treat the display as
                ' purely binary.
                Assert.True(Value = 0 OrElse Value = 255)
                Lit(Y, X) = Value = 255
            Next
        Next
        Return Lit
    End Function

    ''' <summary>The number of 4-connected white regions.</summary>
    Private Shared Function Regions(ByVal Lit As Boolean(,)) As Integer
        Dim Seen(Lit.GetLength(0) - 1, Lit.GetLength(1) - 1) As Boolean
        Dim Count As Integer = 0
        For Y As Integer = 0 To Lit.GetLength(0) - 1
            For X As Integer = 0 To Lit.GetLength(1) - 1
                ' Pixels that are dark or already in a counted region start no new region.
                If Not Lit(Y, X) OrElse Seen(Y, X) Then Continue For
                Count += 1
                ' An explicit stack fills the region without recursion, so large regions cannot
                ' exhaust the call stack.
                Dim Pending As New Stack(Of Point)({New Point(X, Y)})
                ' Pixels are marked when pushed, so none is pushed twice.
                Seen(Y, X) = True
                Do While Pending.Count > 0
                    Dim P As Point = Pending.Pop()
                    ' Only the four side neighbours join, so regions that touch only at a corner
                    ' count as two.
                    For Each Q In {New Point(P.X + 1, P.Y), New Point(P.X - 1, P.Y), New Point(P.X, P.Y + 1), New Point(P.X, P.Y - 1)}
                        If Q.X >= 0 AndAlso Q.Y >= 0 AndAlso Q.X < Lit.GetLength(1) AndAlso Q.Y < Lit.GetLength(0) AndAlso Lit(Q.Y, Q.X) AndAlso Not Seen(Q.Y, Q.X) Then
                            Seen(Q.Y, Q.X) = True
                            Pending.Push(Q)
                        End If
                    Next
                Loop
            Next
        Next
        Return Count
    End Function

    <Fact>
    Public Sub NextRemovesTheBackgroundThenCutsTheTouchingPillsApart()
        Dim Driver As New FormDriver(AddressOf MImageSegmentation.frmExample.Main)
        Dim Pixels As Integer(,) = Driver.Image("Pills.mim")
        Dim Height As Integer = Pixels.GetLength(0), Width As Integer = Pixels.GetLength(1)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(Width, Picture.Width)
        ' A tolerance of 0 requires the unprocessed display to show the source exactly.
        Assert.Equal(CDbl(Pixels(150, 200)), Picture.GetPixel(200, 150).R, 0)

        ' The pills, bright on a plain dark background: the pixels above the middle grey of the image.
        Dim Lowest As Integer = Pixels.Cast(Of Integer)().Min(), Highest As Integer = Pixels.Cast(Of Integer)().Max()
        Dim Pill(Height - 1, Width - 1) As Boolean
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                ' With lowest 20 and highest 220, pixels above 120 count as pill.
                Pill(Y, X) = Pixels(Y, X) > (Lowest + Highest) / 2
            Next
        Next

        ' Step 2: a white mask of the pills on black, exact but within two pixels of their outlines.
        Driver.Click("cmdNext")
        Dim Removed As Boolean(,) = Mask(Driver.Snapshot("Display"))
        ' The loops skip a 2-pixel border so the 5 x 5 window below stays inside the arrays.
        For Y As Integer = 2 To Height - 3
            For X As Integer = 2 To Width - 3
                If Removed(Y, X) = Pill(Y, X) Then Continue For
                Dim Outline As Boolean = False
                For J As Integer = -2 To 2
                    For I As Integer = -2 To 2
                        ' A mismatch is allowed only where the pill mask changes somewhere in the
                        ' 5 x 5 window, that is, within two pixels of an outline.
                        Outline = Outline OrElse Pill(Y + J, X + I) <> Pill(Y, X)
                    Next
                Next
                Assert.True(Outline, "The mask differs from the pills at " & X & "," & Y)
            Next
        Next
        ' Nine pills, three pairs of them touching: six white regions.
        Assert.Equal(6, Regions(Removed))

        ' Step 3: thin black lines cut the touching pills apart, and the mask is otherwise unchanged.
        Driver.Click("cmdNext")
        Assert.StartsWith("Here are the segmented pills.", Driver.Text("lblComment"))
        Dim Segmented As Boolean(,) = Mask(Driver.Snapshot("Display"))
        Dim Cut As Integer = 0, White As Integer = 0
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                ' Segmenting may only turn white pixels black, never add white.
                Assert.False(Segmented(Y, X) AndAlso Not Removed(Y, X))
                If Removed(Y, X) Then White += 1
                If Removed(Y, X) AndAlso Not Segmented(Y, X) Then Cut += 1
            Next
        Next
        Assert.Equal(9, Regions(Segmented))
        ' At least one pixel must be cut, and the cuts may take at most 1% of the white area, so
        ' the lines stay thin.
        Assert.InRange(Cut, 1, White \ 100)

        ' A final click after the last step ends the program.
        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
