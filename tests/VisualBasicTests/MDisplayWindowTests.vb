Imports System.Drawing

Public Class MDisplayWindowTests

    <Theory>
    <InlineData(1)>
    <InlineData(0)>
    Public Sub StartDrawsTheFramesAndTheWelcomeIntoTheWindow(ByVal Cameras As Integer)
        ' Without a camera, the image made by name keeps the size it starts with.
        Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", Cameras.ToString())
        Try
            Dim Driver As New FormDriver(AddressOf MDisplayWindow.MDisplayWindow.Main)
            Dim Window As Form = Driver.Form
            Assert.Equal(New Size(640, 480), Driver.Run(Function() Window.ClientSize))
            Dim Start As MenuItem = Window.Menu.MenuItems(0)
            Window.BeginInvoke(New MethodInvoker(AddressOf Start.PerformClick))

            ' While the message box is up, the form's window shows the black image with three frames
            ' centred on (320, 240), 490 x 180, 450 x 140 and 410 x 100, and the welcome text inside.
            Dim Box As Form = Nothing
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(20)
            Do While Box Is Nothing AndAlso DateTime.Now < Deadline
                Threading.Thread.Sleep(50)
                Box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F IsNot Window AndAlso F.Visible)
            Loop
            Dim Picture As Bitmap = Driver.Run(Function()
                                                   Dim Shot As New Bitmap(Window.ClientSize.Width, Window.ClientSize.Height)
                                                   Window.DrawToBitmap(Shot, New Rectangle(0, 0, Shot.Width, Shot.Height))
                                                   Return Shot
                                               End Function)
            Dim Offset As Integer = Picture.Height - 480
            Dim White As Func(Of Integer, Integer, Boolean) = Function(X, Y) Picture.GetPixel(X, Y + Offset).R = 255
            For Each Frame As Size In {New Size(490, 180), New Size(450, 140), New Size(410, 100)}
                Assert.True(White(320, 240 - Frame.Height \ 2))
                Assert.True(White(320 - Frame.Width \ 2, 240))
                Assert.False(White(320 - Frame.Width \ 2 - 2, 240))
            Next
            Dim Text As Integer = 0
            For Y As Integer = 195 To 285
                For X As Integer = 120 To 510
                    If White(X, Y) Then Text += 1
                Next
            Next
            Assert.InRange(Text, 300, 5000)
            Assert.Equal(0, Picture.GetPixel(20, 20 + Offset).R)

            Box.Invoke(New MethodInvoker(AddressOf Box.Close))

            If Cameras > 0 Then
                ' With the camera, live video runs until the second message box is closed; then the program ends.
                Dim Live As Form = Nothing
                Deadline = DateTime.Now.AddSeconds(20)
                Do While Live Is Nothing AndAlso DateTime.Now < Deadline
                    Threading.Thread.Sleep(50)
                    Live = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F IsNot Window AndAlso F IsNot Box AndAlso F.Visible)
                Loop
                Assert.NotNull(Live)
                Live.Invoke(New MethodInvoker(AddressOf Live.Close))
            End If
            ' Start ends, its last message box gone, by freeing the image; only then is the window closed
            ' (on Mono, a window closed while a message box's loop still runs leaves the program running).
            Dim Image As Matrox.ActiveMIL.MImage = CType(GetType(MDisplayWindow.MDisplayWindow).GetField("ActiveMILImage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), Matrox.ActiveMIL.MImage)
            For Wait As Integer = 1 To 200
                If Not Image.IsAllocated Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Driver.Idle()
            Window.Invoke(New MethodInvoker(AddressOf Window.Close))
            Assert.True(Driver.Ended())
        Finally
            Environment.SetEnvironmentVariable("EXAMPLE_CAMERAS", Nothing)
        End Try
    End Sub

End Class
