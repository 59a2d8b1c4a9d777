Imports System.Drawing
Imports System.Threading

''' <summary>
''' Checks the deinterlace example. Combed counts odd-row pixels that differ from the mean of their
''' vertical neighbours, and that count is compared with the interlaced file read directly from the
''' library's images path. The steps go from the stored frame to live video and then to the last
''' live frame. A second test sets the camera count to zero through the environment and expects the
''' live step to end the program.
''' </summary>
Public Class MImageDeinterlaceTests

    ''' <summary>The pixels of the odd rows that stand more than 10 grey levels off the mean of the rows above and below.</summary>
    Private Shared Function Combed(ByVal Picture As Bitmap) As Integer
        Dim Count As Integer = 0
        ' Only odd rows up to Height - 2 are checked, so both Y - 1 and Y + 1 exist.
        For Y As Integer = 1 To Picture.Height - 2 Step 2
            For X As Integer = 0 To Picture.Width - 1
                ' CInt widens the first value so that adding two Bytes cannot overflow.
                Dim Between As Double = (CInt(Picture.GetPixel(X, Y - 1).R) + Picture.GetPixel(X, Y + 1).R) / 2
                If Math.Abs(Picture.GetPixel(X, Y).R - Between) > 10 Then Count += 1
            Next
        Next
        Return Count
    End Function

    <Fact>
    Public Sub TheStoredFrameAndTheLiveVideoAreDeinterlaced()
        Dim Driver As New FormDriver(AddressOf MImageDeinterlace.frmExample.Main)
        Dim Source As Integer(,) = ReadMim(New AxMatrox.ActiveMIL.AxMApplication().ActiveMILImagesPath & "InterlacedBird.mim")
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(Source.GetLength(1), Picture.Width)
        ' An interlaced frame must show combing at more than 1000 pixels, so that a zero later on
        ' means something.
        Assert.True(Combed(Picture) > 1000)

        ' Step 2: the first field (the even rows) stays; the combing is gone.
        Driver.Click("cmdNext")
        Assert.Contains("impDeinterlaceDiscard", Driver.Text("lblComment"))
        Picture = Driver.Snapshot("Display")
        ' Even rows must match the source exactly, so only the odd rows may be rebuilt.
        For Y As Integer = 0 To Picture.Height - 1 Step 2
            For X As Integer = 0 To Picture.Width - 1
                Assert.Equal(Source(Y, X), CInt(Picture.GetPixel(X, Y).R))
            Next
        Next
        ' A zero count means every rebuilt odd pixel is within 10 of the mean of its neighbours.
        Assert.Equal(0, Combed(Picture))

        ' Step 3: live video at the camera's size.
        Driver.Click("cmdNext")
        Assert.StartsWith("Normal live grab", Driver.Text("lblComment"))
        ' The display takes the camera's 640-pixel width for live grabbing.
        Assert.Equal(640, Driver.Control("Display").Width)

        ' Step 4: deinterlaced live video, moving.
        Driver.Click("cmdNext")
        Assert.StartsWith("Deinterlaced live grab", Driver.Text("lblComment"))
        ' The pauses let video run before the snapshot and again before stopping, so the two
        ' frames come from different moments.
        Thread.Sleep(1500)
        Picture = Driver.Snapshot("Display")
        Thread.Sleep(1000)
        Driver.Click("cmdNext")
        Assert.StartsWith("Last deinterlaced image", Driver.Text("lblComment"))
        Dim Last As Bitmap = Driver.Snapshot("Display"), Moved As Integer = 0
        ' Every 4th pixel in each direction is compared; more than 1000 changed samples show that
        ' the video moved.
        For Y As Integer = 0 To Last.Height - 1 Step 4
            For X As Integer = 0 To Last.Width - 1 Step 4
                If Picture.GetPixel(X, Y) <> Last.GetPixel(X, Y) Then Moved += 1
            Next
        Next
        Assert.True(Moved > 1000)
        Assert.Equal(0, Combed(Last))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

    <Fact>
    Public Sub WithoutACameraTheLiveStepEndsTheProgram()
        ' The Finally block clears the variable so the camera count does not leak into other
        ' tests.
        Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", "0")
        Try
            Dim Driver As New FormDriver(AddressOf MImageDeinterlace.frmExample.Main)
            ' Without a camera the stored-frame step still runs and is deinterlaced, and the next
            ' click ends the program instead of grabbing.
            Driver.Click("cmdNext")
            Assert.Equal(0, Combed(Driver.Snapshot("Display")))
            Driver.Click("cmdNext")
            Assert.True(Driver.Ended())
        Finally
            Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", Nothing)
        End Try
    End Sub

End Class
