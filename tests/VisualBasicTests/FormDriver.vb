Imports System.Drawing
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts a program's Sub Main on its own STA thread, as the program starts, and drives its
''' form from the test through Invoke.
''' </summary>
Public Class FormDriver
    Private ReadOnly MainThread As Thread
    Public ReadOnly Form As Form

    Public Sub New(ByVal Main As Action)
        Dim Before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        MainThread = New Thread(Sub() Main())
        MainThread.SetApartmentState(ApartmentState.STA)
        MainThread.IsBackground = True
        MainThread.Start()
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do While Form Is Nothing AndAlso DateTime.Now < Deadline
            Thread.Sleep(50)
            For Each Candidate As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Not Before.Contains(Candidate) AndAlso Candidate.IsHandleCreated AndAlso Candidate.Visible Then Form = Candidate
            Next
        Loop
        Assert.NotNull(Form)
        ' Mono shows the form before its Load handler has run; the program is ready once Shown,
        ' raised after Load, has been raised.
        Dim ShownRaised As Reflection.FieldInfo = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Do While ShownRaised IsNot Nothing AndAlso Not CBool(ShownRaised.GetValue(Form)) AndAlso DateTime.Now < Deadline
            Thread.Sleep(20)
        Loop
        Idle()
    End Sub

    ''' <summary>Runs an action on the form's thread and returns once the queue is empty again.</summary>
    Public Function Run(Of T)(ByVal Action As Func(Of T)) As T
        Dim Result As T = CType(Form.Invoke(Action), T)
        Idle()
        Return Result
    End Function

    ''' <summary>Returns once the messages queued before it have been handled.</summary>
    Public Sub Idle()
        If Not Form.IsDisposed Then Form.Invoke(New MethodInvoker(AddressOf Handled))
    End Sub

    Private Shared Sub Handled()
    End Sub

    Public Function Control(ByVal Name As String) As Control
        Return Run(Function() Form.Controls(Name))
    End Function

    Public Function Text(ByVal Name As String) As String
        Return Run(Function() Form.Controls(Name).Text)
    End Function

    ''' <summary>The pixels of an example image, from the folder the program's Application control reads.</summary>
    Public Function Image(ByVal Name As String) As Integer(,)
        Return ReadMim(Run(Function() CType(Form.Controls("Application"), AxMatrox.ActiveMIL.AxMApplication).ActiveMILImagesPath) & Name)
    End Function

    ''' <summary>The texts of a list view's cells, row by row.</summary>
    Public Function Rows(ByVal Name As String) As String()()
        Return Run(Function() CType(Form.Controls(Name), ListView).Items.Cast(Of ListViewItem)() _
            .Select(Function(Row) Row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(Cell) Cell.Text).ToArray()).ToArray())
    End Function

    ''' <summary>The numbers in a cell of a list, in the order they are written.</summary>
    Public Shared Function Numbers(ByVal Text As String) As Double()
        Return Text.Replace("(", " ").Replace(")", " ").Split({" "c}, StringSplitOptions.RemoveEmptyEntries) _
            .Select(Function(Word) Word.TrimEnd(","c)).Where(Function(Word) Double.TryParse(Word, 0.0)).Select(Function(Word) Double.Parse(Word)).ToArray()
    End Function

    ''' <summary>Clicks a button as the user does.</summary>
    Public Sub Click(ByVal Name As String)
        Run(Function()
                CType(Form.Controls(Name), Button).PerformClick()
                Return True
            End Function)
    End Sub

    ''' <summary>What a control shows on the screen.</summary>
    Public Function Snapshot(ByVal Name As String) As Bitmap
        Return Run(Function()
                       Dim Shown As Control = Form.Controls(Name)
                       Dim Picture As New Bitmap(Shown.Width, Shown.Height)
                       Shown.DrawToBitmap(Picture, New Rectangle(0, 0, Shown.Width, Shown.Height))
                       Return Picture
                   End Function)
    End Function

    ''' <summary>True when Sub Main has returned, that is, when the program has ended.</summary>
    Public Function Ended(Optional ByVal Seconds As Integer = 10) As Boolean
        Return MainThread.Join(Seconds * 1000)
    End Function
End Class
