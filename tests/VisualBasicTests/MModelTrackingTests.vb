Imports System.Threading

Public Class MModelTrackingTests

    ''' <summary>
    ''' The positions the results row shows over one turn of the camera (4 s), each found with at
    ''' least the minimum score.
    ''' </summary>
    Private Shared Function Track(ByVal Driver As FormDriver) As List(Of Double())
        Dim Found As New List(Of Double())()
        Dim Until As DateTime = DateTime.Now.AddSeconds(4.5)
        Do While DateTime.Now < Until
            Dim Row As String() = Driver.Run(Function() CType(Driver.Form.Controls("listResults"), ListView).Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(S) S.Text).ToArray())
            If Row(0).StartsWith("X =") Then
                Assert.True(Double.Parse(Row(2).TrimEnd("%"c), Globalization.CultureInfo.InvariantCulture) >= 50, Row(2))
                Found.Add({Double.Parse(Row(0).Substring(3), Globalization.CultureInfo.InvariantCulture), Double.Parse(Row(1).Substring(3), Globalization.CultureInfo.InvariantCulture)})
            Else
                Assert.True(Row(0) = "", String.Join("|", Row))
            End If
            Thread.Sleep(100)
        Loop
        Return Found
    End Function

    ''' <summary>
    ''' The camera goes round an ellipse of 10 by 6 scene pixels, seen 640 / 298 times larger: the
    ''' object moves 43 pixels across and 26 down and up, and so do the positions found (the slower
    ''' search may see fewer of them).
    ''' </summary>
    Private Shared Sub FollowsTheScene(ByVal Found As List(Of Double()))
        Dim Seen As String = String.Join(" ", Found.Select(Function(P) P(0) & "," & P(1)))
        Assert.True(Found.Count >= 10, Seen)
        Dim SpanX As Double = Found.Max(Function(P) P(0)) - Found.Min(Function(P) P(0)), SpanY As Double = Found.Max(Function(P) P(1)) - Found.Min(Function(P) P(1))
        Assert.True(SpanX >= 25 AndAlso SpanX <= 46 AndAlso SpanY >= 14 AndAlso SpanY <= 28, Seen)
        Assert.True(Found.All(Function(P) Math.Abs(P(0) - 319.5) <= 44 AndAlso Math.Abs(P(1) - 239.5) <= 27), Seen)
    End Sub

    <Fact>
    Public Sub BothModelsFollowTheObjectAsTheCameraMoves()
        Dim Driver As New FormDriver(AddressOf MModelTracking.frmExample.Main)
        Assert.StartsWith("Place a unique model", Driver.Text("lblComment"))
        ' The live video shows the scene from its first frame on.
        Thread.Sleep(500)
        Driver.Click("cmdNext")
        Assert.StartsWith("A Grayscale Model was defined. Model dimensions: 128 x 128." & vbCrLf & "Model Center: 319.5, 239.5.", Driver.Text("lblComment"))
        Driver.Click("cmdNext")
        FollowsTheScene(Track(Driver))

        Driver.Click("cmdNext")
        Assert.StartsWith("The Geometric target model was defined. Model dimensions:128 x 128." & vbCrLf & "Model Center: 319.5, 239.5.", Driver.Text("lblComment"))
        Driver.Click("cmdNext")
        Assert.StartsWith("Continuously finding the Geometric model.", Driver.Text("lblComment"))
        FollowsTheScene(Track(Driver))

        Driver.Click("cmdNext")
        Assert.True(Driver.Ended())
    End Sub

End Class
