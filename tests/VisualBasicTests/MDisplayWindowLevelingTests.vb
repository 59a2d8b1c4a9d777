Imports System.Drawing
Imports System.Reflection

Public Class MDisplayWindowLevelingTests

    Private Shared Function Bar(ByVal Driver As FormDriver, ByVal Name As String) As Control
        Return Driver.Run(Function() Driver.Form.Controls("LutShape").Controls(Name))
    End Function

    ''' <summary>Moves a slider as the user drags it: its value changes, then it raises Scroll.</summary>
    Private Shared Sub Slide(ByVal Driver As FormDriver, ByVal Name As String, ByVal Value As Integer)
        Driver.Run(Function()
                       Dim Slider As TrackBar = CType(Driver.Form.Controls("LutShape").Controls(Name), TrackBar)
                       Slider.Value = Value
                       GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Slider, {EventArgs.Empty})
                       Return True
                   End Function)
    End Sub

    ''' <summary>
    ''' The grey level the LUT's three ramps give a pixel value: 0 up to Min, rising to Vertical at
    ''' Max, then to 255 at the image's maximum.
    ''' </summary>
    Private Shared Function Level(ByVal Value As Integer, ByVal Min As Integer, ByVal Max As Integer, ByVal Vertical As Integer, ByVal ImageMax As Integer) As Double
        If Value >= Max Then Return If(Max = ImageMax, 255, Vertical + (255 - Vertical) * (Value - Max) / (ImageMax - Max))
        If Value > Min Then Return Vertical * (Value - Min) / (Max - Min)
        Return 0
    End Function

    ''' <summary>Checks every pixel above the drawn LUT curve and its labels.</summary>
    Private Shared Sub AssertShown(ByVal Driver As FormDriver, ByVal Source As Integer(,), ByVal Min As Integer, ByVal Max As Integer, ByVal Vertical As Integer)
        Dim Picture As Bitmap = Driver.Snapshot("Display")
        Dim ImageMax As Integer = Source.Cast(Of Integer).Max()
        For Y As Integer = 0 To Source.GetLength(0) - Source.GetLength(1) \ 4 - 20
            For X As Integer = 0 To Source.GetLength(1) - 1
                Assert.InRange(Picture.GetPixel(X, Y).R - Level(Source(Y, X), Min, Max, Vertical, ImageMax), -1, 1)
            Next
        Next
    End Sub

    <Fact>
    Public Sub MovingASliderReshapesTheLutAndSoTheGreyLevelsShown()
        Dim Driver As New FormDriver(AddressOf MDisplayWindowLeveling.frmExample.Main)
        Dim Source As Integer(,) = Driver.Image("ArmsMono10bit.mim")
        Dim ImageMax As Integer = Source.Cast(Of Integer).Max()
        Assert.InRange(ImageMax, 1000, 1023)
        Assert.Contains("Image max  :" & ImageMax & "       Display max:255", Driver.Text("lblComment"))
        Assert.True(Driver.Run(Function() Driver.Form.ClientSize.Height >= Driver.Form.Controls("LutShape").Bottom))
        AssertShown(Driver, Source, 0, ImageMax, 255)

        Driver.Click("cmdNext")
        Assert.True(Bar(Driver, "tbrMinimum").Enabled)
        Slide(Driver, "tbrMinimum", 300)
        Slide(Driver, "tbrMaximum", 700)
        Slide(Driver, "tbrVertical", 128)
        Assert.Equal("Image Minimum : 300", Bar(Driver, "lblImageMin").Text)
        AssertShown(Driver, Source, 300, 700, 128)
        ' The curve's flat part, drawn in the image at its maximum level, shows white.
        Assert.Equal(255, Driver.Snapshot("Display").GetPixel(2, Source.GetLength(0) - 2).R)

        ' The minimum never passes the maximum: either slider pushes the other along.
        Slide(Driver, "tbrMinimum", 800)
        Assert.Equal(800, CType(Bar(Driver, "tbrMaximum"), TrackBar).Value)
        Slide(Driver, "tbrMaximum", 100)
        Assert.Equal(100, CType(Bar(Driver, "tbrMinimum"), TrackBar).Value)
        AssertShown(Driver, Source, 100, 100, 128)

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
