Imports System.Drawing
Imports System.IO
Imports System.Reflection

Public Class MMultipleDocumentTests

    Private Driver As FormDriver
    Private Main As Form

    ''' <summary>Runs on the main form's thread: the driver may hold a child, whose window can come and go.</summary>
    Private Function Run(Of T)(ByVal Action As Func(Of T)) As T
        Return CType(Main.Invoke(Action), T)
    End Function

    Private Function Item(ByVal ParamArray Path() As String) As MenuItem
        Return Run(Function()
                              Dim Items As Menu.MenuItemCollection = Main.Menu.MenuItems
                              Dim Found As MenuItem = Nothing
                              For Each Text As String In Path
                                  Found = Items.Cast(Of MenuItem)().First(Function(M) M.Text.Replace("&", "") = Text)
                                  Items = Found.MenuItems
                              Next
                              Return Found
                          End Function)
    End Function

    ''' <summary>Chooses a menu item as the user does and returns when its work is done.</summary>
    Private Sub Choose(ByVal ParamArray Path() As String)
        Dim Chosen As MenuItem = Item(Path)
        Run(Function()
                       Chosen.PerformClick()
                       Return True
                   End Function)
    End Sub

    ''' <summary>Chooses a menu item that opens a dialog; the test answers it with Answer or FileDialog.</summary>
    Private Sub Open(ByVal ParamArray Path() As String)
        Dim Chosen As MenuItem = Item(Path)
        Main.BeginInvoke(New MethodInvoker(AddressOf Chosen.PerformClick))
    End Sub

    Private Function Dialog(ByVal Found As Func(Of Form, Boolean), Optional ByVal Seconds As Integer = 20) As Form
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(Seconds)
        Do While DateTime.Now < Deadline
            For Each Candidate As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Candidate.Visible AndAlso Found(Candidate) Then Return Candidate
            Next
            Threading.Thread.Sleep(50)
        Loop
        Throw New TimeoutException()
    End Function

    Private Shared Function Controls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(C) {C}.Concat(Controls(C)))
    End Function

    ''' <summary>Clicks the button of that text in the dialog that shows it.</summary>
    Private Sub Answer(ByVal ButtonText As String)
        Dim Shown As Form = Dialog(Function(F) Controls(F).Any(Function(C) TypeOf C Is Button AndAlso C.Text.Replace("&", "") = ButtonText))
        Shown.Invoke(New MethodInvoker(Sub() CType(Controls(Shown).First(Function(C) TypeOf C Is Button AndAlso C.Text.Replace("&", "") = ButtonText), Button).PerformClick()))
    End Sub

    ''' <summary>Types a path into the file dialog of that title, picks the type (from 0) and confirms.</summary>
    Private Sub FileDialog(ByVal Title As String, ByVal FileName As String, Optional ByVal Type As Integer = 0)
        Dim Shown As Form = Dialog(Function(F) F.Text = Title)
        Shown.Invoke(New MethodInvoker(Sub()
                                           Dim Boxes As ComboBox() = Controls(Shown).Where(Function(C) C.GetType() Is GetType(ComboBox)).Cast(Of ComboBox)().ToArray()
                                           If Boxes(0).Items.Count > Type Then Boxes(0).SelectedIndex = Type
                                           Boxes(1).Text = FileName
                                       End Sub))
        ' Mono's dialog makes thumbnails of the folder's images on a thread that holds a lock while it waits for
        ' the window, and the button takes that lock to stop it: stopped from here first, the click cannot hang.
        Dim View As Control = Controls(Shown).FirstOrDefault(Function(C) C.GetType().Name = "MWFFileView")
        Dim Thumbnails As Object = View?.GetType().GetField("thumbCreator", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(View)
        If Thumbnails IsNot Nothing Then
            Thumbnails.GetType().GetMethod("Stop").Invoke(Thumbnails, Nothing)
            Threading.Thread.Sleep(300)
        End If
        Answer(If(Title = "Open", "Open", "Save"))
    End Sub

    ''' <summary>Whether the condition holds within a few seconds: dialogs and idle updates come in their own time.</summary>
    Private Function Eventually(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(20)
        Do Until Run(Condition)
            If DateTime.Now > Deadline Then Return False
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function

    Private Sub Titled(ByVal Title As String)
        Assert.True(Eventually(Function() Child() IsNot Nothing AndAlso Child().Text = Title), Title)
    End Sub

    Private Function Child() As Form
        Return Run(Function() Main.ActiveMdiChild)
    End Function

    Private Function Status(ByVal Pane As Integer) As String
        Return Run(Function() CType(Child().Controls("ImageStatusBar"), StatusBar).Panels(Pane).Text)
    End Function

    ''' <summary>What the active child's display shows.</summary>
    Private Function Picture() As Bitmap
        Return Run(Function()
                       Dim Display As Control = Child().Controls("Display")
                       Dim Shot As New Bitmap(Display.Width, Display.Height)
                       Display.DrawToBitmap(Shot, New Rectangle(0, 0, Display.Width, Display.Height))
                       Return Shot
                   End Function)
    End Function

    ''' <summary>The grey levels the active child's display shows, row by row.</summary>
    Private Function Shown(ByVal Width As Integer, ByVal Height As Integer) As Integer(,)
        Dim Shot As Bitmap = Picture()
        Dim Grey(Height - 1, Width - 1) As Integer
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                Grey(Y, X) = Shot.GetPixel(X, Y).R
            Next
        Next
        Return Grey
    End Function

    Private Shared Function Count(ByVal Shot As Bitmap, ByVal Area As Rectangle, ByVal Colour As Color) As Integer
        Return Enumerable.Range(Area.Top, Area.Height).Sum(Function(Y) Enumerable.Range(Area.Left, Area.Width).Count(Function(X) Shot.GetPixel(X, Y).ToArgb() = Colour.ToArgb()))
    End Function

    Private Sub Mouse(ByVal Name As String, ByVal X As Integer, ByVal Y As Integer)
        Run(Function()
                       Dim Display As Control = Child().Controls("Display")
                       Display.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Display, {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
                       Return True
                   End Function)
    End Sub

    ''' <summary>Starts the program and waits for its first image.</summary>
    Private Sub Start()
        ' The first child shows before its parent, so the driver may hold either.
        Driver = New FormDriver(AddressOf MMultipleDocument.MMultipleDocument.Main)
        Main = Driver.Run(Function() If(Driver.Form.MdiParent, Driver.Form))
        Dim Started As DateTime = DateTime.Now
        Do Until Run(Function() Child() IsNot Nothing AndAlso Child().Text <> "Image") OrElse DateTime.Now > Started.AddSeconds(20)
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>File Exit closes every window, asking about each changed image; the test answers No.</summary>
    Private Sub Quit()
        Open("File", "Exit")
        Do Until Driver.Ended(1)
            Dim Asking As Form = Nothing
            Try
                Asking = Dialog(Function(F) Controls(F).Any(Function(C) TypeOf C Is Button AndAlso C.Text.Replace("&", "") = "No"), 2)
            Catch Timeout As TimeoutException
            End Try
            If Asking IsNot Nothing Then Asking.Invoke(New MethodInvoker(Sub() CType(Controls(Asking).First(Function(C) TypeOf C Is Button AndAlso C.Text.Replace("&", "") = "No"), Button).PerformClick()))
        Loop
    End Sub

    <Fact>
    Public Sub EveryMenuWorksOnTheActiveImage()
        Start()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "MMultipleDocument" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Assert.Equal("[Untitled#1]", Child().Text)
        Assert.Equal("Size: 640 x 480", Status(0))

        ' Digitizer: Grab fills the active image with a camera frame; Grab Continuous runs (checked) until Halt.
        Choose("Digitizer", "Grab")
        Assert.True(Eventually(Function() Shown(64, 64).Cast(Of Integer)().Max() > 0))
        Choose("Digitizer", "Grab Continuous")
        Assert.True(Eventually(Function() Item("Digitizer", "Grab Continuous").Checked))
        Choose("Digitizer", "Halt")
        Assert.True(Eventually(Function() Not Item("Digitizer", "Grab Continuous").Checked))

        ' File New: a 512 x 512 colour image, black.
        Open("File", "New")
        Dim NewImage As Form = Dialog(Function(F) F.Text = "New Image")
        ' Custom keeps the size typed, also when clicked again; a box left empty does not stop a preset size.
        Dim Custom As RadioButton = CType(NewImage.Controls.Find("radioCustom", True)(0), RadioButton)
        Dim Width As Control = NewImage.Controls.Find("editImageWidth", True)(0)
        NewImage.Invoke(New MethodInvoker(Sub()
                                              Custom.PerformClick()
                                              Width.Text = "300"
                                              NewImage.Controls.Find("editImageHeight", True)(0).Text = ""
                                              Custom.PerformClick()
                                              CType(NewImage.Controls.Find("radio640x480", True)(0), RadioButton).PerformClick()
                                              Custom.PerformClick()
                                          End Sub))
        Assert.Equal("300", Run(Function() Width.Text))
        NewImage.Invoke(New MethodInvoker(Sub()
                                              CType(NewImage.Controls.Find("radio512x512", True)(0), RadioButton).PerformClick()
                                              CType(NewImage.Controls("cbNumberOfBands"), ComboBox).SelectedIndex = 1
                                              CType(NewImage.Controls("cmdOK"), Button).PerformClick()
                                          End Sub))
        Titled("[Untitled#2]")
        Dim Colour As Form = Child()
        Assert.Equal("Size: 512 x 512", Status(0))
        Assert.Equal(0, Shown(1, 1)(0, 0))

        ' File Open shows the file, titled with its path.
        Dim Baboon As String = New AxMatrox.ActiveMIL.AxMApplication().ActiveMILImagesPath & "BaboonMono.mim"
        Dim Source As Integer(,) = ReadMim(Baboon)
        Open("File", "Open...")
        FileDialog("Open", Baboon)
        Titled(Baboon)
        Assert.Equal(Source(100, 200), Shown(300, 300)(100, 200))

        ' Processing Not inverts it; Equalize stays disabled without the licence, and the test's own call
        ' spreads the values: each pixel takes the share of pixels not brighter than it.
        Choose("Processing", "Not")
        Dim Inverted As Integer(,) = Shown(300, 300)
        Assert.Equal(255 - Source(100, 200), Inverted(100, 200))
        Assert.Equal("Ready", Run(Function() CType(Main.Controls("MainStatusBar"), StatusBar).Panels(0).Text))
        Dim Equalize As MenuItem = Item("Processing", "Equalize")
        Assert.False(Equalize.Enabled)
        Run(Function()
                       Equalize.Enabled = True
                       Equalize.PerformClick()
                       Return True
                   End Function)
        Dim Equalized As Integer(,) = Shown(300, 300)
        Dim NotBrighter As Integer = 0
        For Each Value As Integer In Source
            If 255 - Value <= Inverted(100, 200) Then NotBrighter += 1
        Next
        Assert.Equal(CInt(Math.Round(255.0 * NotBrighter / Source.Length)), Equalized(100, 200))

        ' Save As in each format, then opened again: the same pixels.
        For Each Format As String In {"mim", "bmp", "tif"}
            Dim FileName As String = Path.Combine(Folder, "Saved." & Format)
            Open("File", "Save As...")
            FileDialog("Save As", FileName, Array.IndexOf({"mim", "bmp", "tif"}, Format))
            Titled(FileName)
            Open("File", "Open...")
            FileDialog("Open", FileName)
            Titled(FileName)
            Assert.Equal(Equalized, Shown(300, 300))
        Next
        Assert.Equal(Equalized(100, 200), ReadMim(Path.Combine(Folder, "Saved.mim"))(100, 200))

        ' Zoom: each image pixel shows as 2 x 2, then as half, then as one.
        Choose("View", "Zoom", "Zoom +")
        Assert.Equal("Zoom X : 2 Zoom Y : 2", Status(1))
        Assert.Equal(Equalized(50, 70), Shown(300, 300)(101, 141))
        Choose("View", "Zoom", "Zoom -")
        Choose("View", "Zoom", "Zoom -")
        Assert.Equal("Zoom X : 0.5 Zoom Y : 0.5", Status(1))
        Choose("View", "Zoom", "Zoom 1")
        Assert.Equal(Equalized, Shown(300, 300))

        ' Overlay: a framed text in each graphic context's colour at the upper quarter points; again hides it.
        Choose("View", "Overlay")
        Assert.InRange(Count(Picture(), New Rectangle(60, 110, 140, 40), Color.Lime), 200, 2000)
        Assert.InRange(Count(Picture(), New Rectangle(316, 110, 140, 40), Color.Cyan), 200, 2000)
        ' GDI adds a blue cross through the centre and the red and yellow text at the lower quarter points.
        Assert.Equal(Color.Blue.ToArgb(), Picture().GetPixel(100, 256).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), Picture().GetPixel(256, 100).ToArgb())
        Assert.InRange(Count(Picture(), New Rectangle(58, 364, 140, 40), Color.Red), 50, 2000)
        Assert.InRange(Count(Picture(), New Rectangle(314, 364, 140, 40), Color.Yellow), 50, 2000)
        Choose("View", "Overlay")
        Assert.Equal(0, Count(Picture(), New Rectangle(60, 110, 140, 40), Color.Lime))

        ' A region dragged with the mouse, saved alone.
        Choose("View", "ROI-Define Mode")
        Mouse("OnMouseDown", 10, 20)
        Mouse("OnMouseMove", 60, 50)
        Mouse("OnMouseUp", 60, 50)
        Assert.Equal("ROI: (10,20)->(50,30)", Status(2))
        Assert.True(Eventually(Function() Item("File", "Save ROI As...").Enabled))
        Open("File", "Save ROI As...")
        FileDialog("Save As", Path.Combine(Folder, "Region.mim"))
        ' The image keeps its own name: Save writes it there, not over the region's file.
        Choose("File", "Save")
        Titled(Path.Combine(Folder, "Saved.tif"))
        Dim Region As Integer(,) = ReadMim(Path.Combine(Folder, "Region.mim"))
        Assert.Equal({30, 50}, {Region.GetLength(0), Region.GetLength(1)})
        Assert.Equal(Equalized(20 + 29, 10 + 49), Region(29, 49))

        ' Copy here, paste into the colour image.
        Choose("Edit", "Copy")
        Run(Function()
                       Colour.Activate()
                       Return True
                   End Function)
        Choose("Edit", "Paste")
        Titled("[Untitled#2]")
        Assert.Equal(Equalized(100, 200), Shown(300, 300)(100, 200))

        ' Close asks whether to save the changed image; No closes it.
        Open("File", "Close")
        Answer("No")
        Assert.True(Eventually(Function() Not Main.MdiChildren.Any(Function(F) F.Text = "[Untitled#2]")))

        Open("Help", "About")
        Answer("OK")

        Quit()
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub CommandsActOnTheImageClickedToTheFront()
        Start()
        Dim Board As String = New AxMatrox.ActiveMIL.AxMApplication().ActiveMILImagesPath & "Board.mim"
        Open("File", "Open...")
        FileDialog("Open", Board)
        Titled(Board)

        ' A click in the first image's window brings it to the front: the window hears of the button going down.
        Run(Function()
                       Dim First As Form = Main.MdiChildren.First(Function(F) F.Text = "[Untitled#1]")
                       GetType(Form).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(First, {Message.Create(First.Handle, &H210, New IntPtr(&H201), IntPtr.Zero)})
                       Return True
                   End Function)
        Titled("[Untitled#1]")

        ' Grab fills the image in front, black until then.
        Choose("Digitizer", "Grab")
        Assert.True(Eventually(Function() Shown(64, 64).Cast(Of Integer)().Max() > 0))
        Quit()
    End Sub

End Class
