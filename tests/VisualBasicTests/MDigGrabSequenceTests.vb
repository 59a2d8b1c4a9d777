Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class MDigGrabSequenceTests

    ''' <summary>
    ''' Fails the test, showing the whole text, when the pattern does not match. Otherwise it parses
    ''' the chosen group with the invariant culture.
    ''' </summary>
    Private Shared Function Number(ByVal Text As String, ByVal Pattern As String, ByVal Group As Integer) As Double
        Dim Found As Match = Regex.Match(Text, Pattern)
        Assert.True(Found.Success, Text)
        Return Double.Parse(Found.Groups(Group).Value, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The comment once the replay has ended and reports its frames, waiting up to 30 s.</summary>
    Private Shared Function ReplayEnded(ByVal Driver As FormDriver) As String
        ' Polls the comment every 100 ms. After 30 seconds it returns the text anyway, so the
        ' caller's pattern check reports the timeout.
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do While Not Driver.Text("lblComment").Contains("replayed") AndAlso DateTime.Now < Deadline
            Thread.Sleep(100)
        Loop
        Return Driver.Text("lblComment")
    End Function

    <Fact>
    Public Sub RecordsTheSequenceToTheFileAndReplaysItAtItsRate()
        ' A file left by an earlier run: the recording replaces it.
        File.Copy(New AxMatrox.ActiveMIL.AxMApplication().ActiveMILImagesPath & "HandWithLaser.avi", Path.GetTempPath() & "ActiveMILSequence.avi", True)
        Dim Driver As New FormDriver(AddressOf MDigGrabSequence.frmExample.Main)
        ' No compression is licensed: only uncompressed images can be chosen.
        Assert.False(Driver.Run(Function() Driver.Form.Controls.Find("rbLossyJPEG", True)(0).Enabled))
        Assert.False(Driver.Run(Function() Driver.Form.Controls.Find("rbLossyJPEG2000", True)(0).Enabled))

        Driver.Click("cmdNext")
        Assert.StartsWith("Saving the sequence to an AVI file...", Driver.Text("lblComment"))
        ' Recording runs for about 1.5 seconds; at up to 30 frames a second that is at most about
        ' 45 frames, inside the range checked below.
        Thread.Sleep(1500)
        Driver.Click("cmdNext")
        Dim Grabbed As String = Driver.Text("lblComment")
        ' Group 1 of the first pattern is the frame count. The second pattern picks out only the
        ' rate.
        Dim Frames As Double = Number(Grabbed, "^(\d+) frames grabbed \((\d+) missed\), at ([\d.]+) frames/sec", 1)
        Dim Rate As Double = Number(Grabbed, "at ([\d.]+) frames/sec", 1)
        Assert.InRange(Frames, 20, 60)
        Assert.InRange(Rate, 15, 31)

        ' The file read back holds every frame recorded; the replay, at the recorded rate, shows their numbers.
        Dim Replayed As String = ReplayEnded(Driver)
        ' The replay must hold exactly the recorded number of frames, at a rate between 70% and
        ' 110% of the recording rate.
        Assert.Equal(Frames, Number(Replayed, "^(\d+) frames replayed at a frame rate of ([\d.]+) frames/sec", 1))
        Assert.InRange(Number(Replayed, "frame rate of ([\d.]+) frames/sec", 1), Rate * 0.7, Rate * 1.1)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        ' This scans Y from 8 to 31 and X from 8 to 37; a pure white pixel there shows that a
        ' frame number is drawn.
        Assert.Contains(255, Enumerable.Range(8, 24).SelectMany(Function(Y) Enumerable.Range(8, 30).Select(Function(X) CInt(Picture.GetPixel(X, Y).R))))
        Assert.True(Driver.Run(Function() Driver.Form.Controls("cmdReplay").Enabled))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

    <Fact>
    Public Sub WithoutTheFileReplaysTheSequenceFromMemory()
        Dim Driver As New FormDriver(AddressOf MDigGrabSequence.frmExample.Main)
        Driver.Run(Function()
                       ' Clearing the check box before the first Next makes the sequence go to
                       ' memory, as the "Sequence recorded." comment shows.
                       CType(Driver.Form.Controls.Find("checkSaveToDisk", True)(0), CheckBox).Checked = False
                       Return True
                   End Function)
        Driver.Click("cmdNext")
        Assert.StartsWith("Sequence recorded.", Driver.Text("lblComment"))
        Driver.Click("cmdNext")
        Assert.Matches("^\d+ frames replayed at a frame rate of [\d.]+ frames/sec", ReplayEnded(Driver))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
