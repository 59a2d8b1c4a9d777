Imports System.Drawing

Public Class MImageFFTTests

    Private Shared Function Grey(ByVal Picture As Bitmap, ByVal X As Integer, ByVal Y As Integer) As Integer
        Return Picture.GetPixel(X, Y).R
    End Function

    <Fact>
    Public Sub NextRemovesTheStripesAndCirclesTheirFrequencies()
        Dim Noisy As Integer(,) = ReadMim(New AxMatrox.ActiveMIL.AxMApplication().ActiveMILImagesPath & "noise.mim")

        ' Removing the frequencies (+-64, 0) takes away, from every row, the part of the column means
        ' that repeats every 4 pixels.
        Dim Mean(255) As Double, Stripes(255) As Double
        For X As Integer = 0 To 255
            For Y As Integer = 0 To 255
                Mean(X) += Noisy(Y, X) / 256
            Next
        Next
        For X As Integer = 0 To 255
            For T As Integer = 0 To 255
                Stripes(X) += 2 / 256 * Mean(T) * Math.Cos(Math.PI * (X - T) / 2)
            Next
        Next
        Assert.InRange(Math.Abs(Stripes(0)), 30, 40)

        Dim Driver As New FormDriver(AddressOf MImageFFT.frmExample.Main)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Assert.Equal(512, Picture.Width)
        Assert.Equal(Noisy(50, 100), Grey(Picture, 100, 50))
        Assert.Equal(0, Grey(Picture, 300, 50))

        Driver.Click("cmdNext")
        Picture = Driver.Snapshot("Display")
        Assert.Contains("center of the circles", Driver.Text("lblComment"))

        ' Top left the noisy image, top right the same without its stripes.
        For Y As Integer = 0 To 255
            For X As Integer = 0 To 255
                Assert.Equal(Noisy(Y, X), Grey(Picture, X, Y))
                Assert.InRange(Grey(Picture, 256 + X, Y) - (Noisy(Y, X) - Stripes(X)), -1, 1)
            Next
        Next

        ' Bottom: the spectrum twice, brightest at its centre (127, 127), with a peak at each noise
        ' frequency inside a circle; the right copy has the peaks set to zero.
        Assert.Equal(255, Grey(Picture, 127, 383))
        For Each PeakX As Integer In {63, 191}
            Assert.InRange(Grey(Picture, PeakX, 383), 200, 254)
            Assert.Equal(0, Grey(Picture, 256 + PeakX, 383))
            For DY As Integer = -5 To 5
                For DX As Integer = -5 To 5
                    If DX <> 0 OrElse DY <> 0 Then
                        Assert.True(Grey(Picture, PeakX + DX, 383 + DY) < Grey(Picture, PeakX, 383))
                        Assert.Equal(Grey(Picture, PeakX + DX, 383 + DY), Grey(Picture, 256 + PeakX + DX, 383 + DY))
                    End If
                Next
            Next
            For Each CenterX As Integer In {PeakX, 256 + PeakX}
                Assert.Equal(255, Grey(Picture, CenterX - 8, 383))
                Assert.Equal(255, Grey(Picture, CenterX + 8, 383))
                Assert.Equal(255, Grey(Picture, CenterX, 375))
                Assert.Equal(255, Grey(Picture, CenterX, 391))
            Next
        Next

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
