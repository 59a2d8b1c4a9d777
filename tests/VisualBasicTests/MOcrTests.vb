Imports System.Drawing
Imports System.Text.RegularExpressions

Public Class MOcrTests

    <Fact>
    Public Sub CalibratesReadsTheStringAndSavesAFontThatReadsItAgain()
        Dim FontFile As String = IO.Path.GetTempPath() & "Semi1292Calibrated.mfo"
        ' Deleting any earlier font file first means the load further down can only succeed with a
        ' font saved during this run.
        IO.File.Delete(FontFile)
        Dim Driver As New FormDriver(AddressOf MOcr.frmExample.Main)
        Dim Source As Integer(,) = Driver.Image("OcrSemi1292.mim")
        Assert.EndsWith("(Done)" & vbCrLf & "Click <Next> or press <Enter> to continue.", Driver.Text("lblComment"))

        ' The string image at the top, the font's characters bright on black in the band below it.
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        ' The display is half again as tall as the string image, with the string on top and the
        ' font band below it; a 100-row source gives 150.
        Assert.Equal(Source.GetLength(0) * 3 \ 2, Picture.Height)
        ' The array is indexed (row, column) but GetPixel takes (x, y), so the coordinates swap.
        Assert.Equal(Source(60, 70), Picture.GetPixel(70, 60).R)
        Dim Glyphs As Integer = 0
        ' Only rows below the string image are counted, so every pure white pixel here belongs to
        ' the font band.
        For Y As Integer = Source.GetLength(0) To Picture.Height - 1
            For X As Integer = 0 To Picture.Width - 1
                If Picture.GetPixel(X, Y).R = 255 Then Glyphs += 1
            Next
        Next
        Assert.InRange(Glyphs, 2000, 8000)

        Driver.Click("cmdNext")
        Dim Comment As String = Driver.Text("lblComment")
        ' The score may print with a comma or a point depending on culture, so CDbl below parses
        ' it in the current culture.
        Dim Read As Match = Regex.Match(Comment, "The string read is ""(.*)"" \(score: ([0-9.,]+)%\)")
        Assert.Equal("M940902-MXD5", Read.Groups(1).Value)
        Assert.InRange(CDbl(Read.Groups(2).Value), 90, 100)
        Assert.Contains("the calibrated OCR font was saved to disk", Comment)

        ' The saved font, loaded into a new control, reads the same string.
        Dim Again As String = Driver.Run(Function()
                                             ' The new control is built on the form's thread
                                             ' through Driver.Run.
                                             Dim Ocr As New AxMatrox.ActiveMIL.CharacterRecognition.AxMCharacterRecognition()
                                             Ocr.Load(FontFile)
                                             ' It reads the same image buffer the form shows.
                                             Ocr.Image = Driver.Form.Controls("ImageBuffer")
                                             Ocr.ReadString(0)
                                             Return Ocr.Results.Value
                                         End Function)
        Assert.Equal("M940902-MXD5", Again)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
