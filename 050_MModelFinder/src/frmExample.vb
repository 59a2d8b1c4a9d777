' Runs a step-by-step ModelFinder demonstration in a Windows form. Load shows the single-model
' image and draws the model held by ModelFinderSingle at its original position. Each Next click
' calls AdjustStepNumber and then dispatches on StepNumber. Step 2 finds that model in a target
' image, step 3 shows the images of the models in ModelFinderMultiple, and step 4 finds them in a
' crowded target. Search steps load a target into ImageBuffer, run Find twice and time only the
' second run. They then list each result through InsertResult and draw it on the overlay, so the
' steps share the buffer, the graphic context and the result list.
#Region "Imports directives"
Imports MModelFinder.ExampleHelpers
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ModelFinder
#End Region


#Region "Form frmExample - Class definition"

Public Class frmExample
   Inherits System.Windows.Forms.Form

#Region "Form code"

  ''' <summary>
  ''' File names only; each is appended directly to Application.ActiveMILImagesPath, so that path
  ''' must already end with a directory separator.
  ''' </summary>
  Const EXAMPLE_IMAGE1 As String = "SingleModel.mim"
  Const EXAMPLE_IMAGE2 As String = "SingleTarget.mim"
  Const EXAMPLE_IMAGE3 As String = "MultipleModel.mim"
  Const EXAMPLE_IMAGE4 As String = "MultipleTarget.mim"

  ''' <summary>
  ''' Starts at 1, the step shown by Load; Load sets it to 0 on failure.
  ''' </summary>
  Public StepNumber As Integer = 1

  ''' <summary>
  ''' Starts the message loop on the form's default instance.
  ''' </summary>
  <STAThread()> Public Shared Sub Main()
    System.Windows.Forms.Application.Run(frmExample)

  End Sub

  Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' DESCRIPTION:
    ' This example explains how to reuse a saved model finder context

    Try

      ' Determine the source image to open
      Dim SourceImageFilePath As String

      SourceImageFilePath = Application.ActiveMILImagesPath & EXAMPLE_IMAGE1

      ' Restore a previously saved model
      ImageBuffer.Load(SourceImageFilePath, True)

      ' Sizes the form to the loaded image before the model outline is drawn onto it.
      AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

      Me.SetDesktopLocation(0, 0)

      ' Drawing with modOriginalPosition places the box and reference point where the model was
      ' defined, which is why the model image is loaded first.
      ModelFinderSingle.Models(1).Draw(GraphicContext, ModDrawOperationConstants.modOriginalPosition Or _
        ModDrawOperationConstants.modDrawPosition Or ModDrawOperationConstants.modDrawBox)

      lblComment.Text = _
        "A model context was defined with the model in the displayed image." + _
        ControlChars.CrLf + _
        "Click <Next> or press <Enter> to continue."


    Catch ex As Exception

      ' Display error message and end program.
      MessageBox.Show(ex.Message + ControlChars.NewLine + ControlChars.NewLine + _
                      "Click <Next> or press <Enter> to end. ", ex.Source)

      ' 0 matches none of the step cases below, so when it reaches the Select the form closes
      ' instead of running a search on a context that failed to show.
      StepNumber = 0

    End Try

  End Sub

  'This procedure manages the different steps of the example
  Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

    ' Must run before the Select, because the case chosen depends on the StepNumber it leaves
    ' behind.
    AdjustStepNumber(Me)

    Select Case StepNumber
      ' The button stays disabled while loading and searching, so repeated clicks cannot start a
      ' second step mid-way.
      Case 2
        ' Find the model in the test image
        cmdNext.Enabled = False
        ' Removes the model outline drawn by Load so only the search results appear on the target.
        Display.ClearOverlay(DispClearOverlayConstants.M_DEFAULT)

        ' Declare a variable to save the time and load the image
        Dim ImageFilePath As String
        ImageFilePath = Application.ActiveMILImagesPath & EXAMPLE_IMAGE2
        ImageBuffer.Load(ImageFilePath, True)

        ' Warm up operation (optional)
        ModelFinderSingle.Find()

        ' Setup  timer and synchronization mode
        Dim TimeToFind As Double
        ' The timer is reset after the warm-up Find, so the value read covers only the second,
        ' timed Find.
        Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.M_SYNCHRONOUS
        Application.Timer.Reset()

        ' Find the model
        ModelFinderSingle.Find()

        ' Get the time it took to locate the model
        TimeToFind = Application.Timer.Read()

        ' Display the results
        Dim MResultCount As Integer
        Dim MIndexResult As ModelFinderResult
        Dim i As Integer
        MResultCount = ModelFinderSingle.Results.Count
        ' Results are 1-based; with no occurrence found, the loop body never runs and the list
        ' stays empty.
        For i = 1 To MResultCount
          MIndexResult = ModelFinderSingle.Results(i)
          InsertResult(i, MIndexResult.ModelIndex, _
          MIndexResult.PositionX, MIndexResult.PositionY, _
          MIndexResult.Angle, MIndexResult.Scale, _
          MIndexResult.Score)
          MIndexResult.Draw(GraphicContext, ModDrawOperationConstants.modDrawEdges Or _
          ModDrawOperationConstants.modDrawBox Or ModDrawOperationConstants.modDrawPosition)
          MIndexResult = Nothing
        Next i

        ' Read is scaled by 1000 to give milliseconds, so a reading of 0.01234 is shown as 12.3
        ' ms.
        lblComment.Text = _
          "The model was found in the target image:" + ControlChars.CrLf + _
          "The search time is " + Math.Round(TimeToFind * 1000, 1).ToString() & " ms." + _
          ControlChars.CrLf + _
          "Click <Next> or press <Enter> to continue."

        cmdNext.Enabled = True
        ' Focus returns to the button so pressing Enter triggers the next step, as the label
        ' promises.
        cmdNext.Focus()

      Case 3
        cmdNext.Enabled = False

        ' The overlay and list from step 2 are cleared before the multiple-model image is shown.
        Display.ClearOverlay(DispClearOverlayConstants.M_DEFAULT)
        listResults.Items.Clear()

        ' Determine the source image to open
        Dim MImageFilePath As String
        MImageFilePath = Application.ActiveMILImagesPath & EXAMPLE_IMAGE3
        ImageBuffer.Load(MImageFilePath, True)

        Dim i As Integer
        Dim ModelIndex As ModelFinderModel
        For i = 1 To ModelFinderMultiple.Models.Count

          ModelIndex = ModelFinderMultiple.Models(i)

          ' Models 1 to 3 get red, lime and blue; any model beyond the third keeps the last colour
          ' set.
          If i = 1 Then
            GraphicContext.ForegroundColor = Color.Red

          ElseIf i = 2 Then
            GraphicContext.ForegroundColor = Color.Lime

          ElseIf i = 3 Then
            GraphicContext.ForegroundColor = Color.Blue

          End If

          ModelIndex.Draw(GraphicContext, ModDrawOperationConstants.modOriginalPosition Or _
          ModDrawOperationConstants.modDrawPosition Or ModDrawOperationConstants.modDrawBox)
          ModelIndex = Nothing
        Next i

        lblComment.Text = _
          "A model context was defined with the models in the displayed image." + _
          ControlChars.CrLf + _
          "Click <Next> or press <Enter> to continue."
        cmdNext.Enabled = True
        cmdNext.Focus()

      ' Relies on step 3 having loaded nothing into the models; only the target image changes
      ' here.
      Case 4
        ' Process the scaled and rotated image

        Dim i As Integer
        Dim TimeToFind As Double
        Dim ModelResult As ModelFinderResult

        cmdNext.Enabled = False
        Display.ClearOverlay(DispClearOverlayConstants.M_DEFAULT)
        listResults.Items.Clear()

        ' Load the target image
        Dim MImageFilePath As String
        MImageFilePath = Application.ActiveMILImagesPath & EXAMPLE_IMAGE4
        ImageBuffer.Load(MImageFilePath, True)

        ' Warm up operation (optional)
        ModelFinderMultiple.Find()

        ' Setup  timer and synchronization mode
        Application.Timer.SynchronizationMode = AppTimerSynchronizationModeConstants.M_SYNCHRONOUS
        Application.Timer.Reset()

        ' Find the model
        ModelFinderMultiple.Find()

        ' Get the time it took to locate the model
        TimeToFind = Application.Timer.Read()

        ' Each result is listed in result order, while its colour follows the model it matched.
        For i = 1 To ModelFinderMultiple.Results.Count
          ModelResult = ModelFinderMultiple.Results(i)
          InsertResult(i, ModelResult.ModelIndex, _
          ModelResult.PositionX, ModelResult.PositionY, _
          ModelResult.Angle, ModelResult.Scale, _
          ModelResult.Score)

          ' Uses the same index-to-colour mapping as step 3, so each occurrence matches the colour
          ' of its model outline.
          If ModelResult.ModelIndex = 1 Then
            GraphicContext.ForegroundColor = Color.Red

          ElseIf ModelResult.ModelIndex = 2 Then
            GraphicContext.ForegroundColor = Color.Lime

          ElseIf ModelResult.ModelIndex = 3 Then
            GraphicContext.ForegroundColor = Color.Blue
          End If

          ModelResult.Draw(GraphicContext, ModDrawOperationConstants.modDrawPosition Or _
            ModDrawOperationConstants.modDrawEdges)
          ModelResult = Nothing
        Next i

        lblComment.Text = _
          "The models were found in the target image although there is : full " + _
          "rotation, small scale change, contrast variation, specular reflection, " + _
          "occlusion, multiple models and multiple occurrences.  The search time is " + _
          Math.Round(TimeToFind * 1000, 1).ToString() & " ms" + ControlChars.CrLf + _
          "Click <Next> or press <Enter> to end."

        cmdNext.Enabled = True
        cmdNext.Focus()

      ' Reached after step 4 or whenever StepNumber matches none of the steps.
      Case Else
        ' Quit application
        Me.Close()

    End Select

  End Sub

  ''' <summary>
  ''' Adds one row to listResults with columns in the order: result number, model index, X, Y,
  ''' angle, scale, score.
  ''' </summary>
  Private Sub InsertResult(ByVal ResultIndex As Integer, ByVal ModelIndex As Integer, _
            ByVal X As Double, ByVal Y As Double, _
            ByVal Angle As Double, ByVal Scale As Double, ByVal Score As Double)

    Dim Item As System.Windows.Forms.ListViewItem
    Dim Index As Integer
    ' Inserting at the current count appends the row at the end, so rows keep the order in which
    ' results were passed.
    Index = listResults.Items.Count()
    listResults.Items.Insert(Index, ResultIndex.ToString())
    ' The new row is read back by the same index so its subitems can be added after the first
    ' column.
    Item = listResults.Items(Index)
    Item.SubItems.Add(ModelIndex.ToString())
    ' Values are rounded to two decimals for display, so 123.456 is shown as 123.46.
    Item.SubItems.Add(Math.Round(X, 2).ToString())
    Item.SubItems.Add(Math.Round(Y, 2).ToString())
    Item.SubItems.Add(Math.Round(Angle, 2).ToString())
    Item.SubItems.Add(Math.Round(Scale, 2).ToString())
    Item.SubItems.Add(Math.Round(Score, 2).ToString())
    Item = Nothing

  End Sub

#End Region

End Class

#End Region
