Option Strict Off
Option Explicit On 

Public Class frmExample
	Inherits System.Windows.Forms.Form

#Region "Basic Windows form code"
    <STAThread()> Shared Sub Main()
        Application.Run(My.Forms.frmExample)
	End Sub

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
#End Region

	' Path of the example image.
	Private Const EXAMPLE_IMAGE As String = "bolts.mim"
	Private ImagePath As String

	' Image threshold value.
	Private Const IMAGE_THRESHOLD_VALUE As Integer = 26

	' The minimum radius of an object.
	Private Const MIN_BLOB_RADIUS As Integer = 3

	' Other variables. 
	Private Const EXCLUDE_AREA_LESS_EQUAL_50 As Integer = 1
	Private Const EXCLUDE_AREA_OUT_RANGE_50_50000 As Integer = 2
	Private Const EXCLUDE_COMPACTNESS_LESS_EQUAL_1_5 As Integer = 3

	Public StepNumber As Integer = 1

	Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
		ExampleHelpers.AdjustStepNumber(Me)

		Dim NumberOfNuts As Integer
		Dim ResultCount As Integer
		Dim NumberOfWashers As Integer
		Dim I As Integer

		Select Case StepNumber
			Case 2 ' Step 2: Preprocess the image
				' Disabled so a second click cannot start this step again while it is running.
				cmdNext.Enabled = False

				' Binarize the image with fixed threshold
				' First perform a fixed background noise filtering, then close
				' all the holes in the objects.
				ImageProcessing.Binarize(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impGreaterOrEqualTo, IMAGE_THRESHOLD_VALUE)
				' Open and Close read from BinarizedImage, so they must come after Binarize.
				ImageProcessing.Source1 = BinarizedImage
				ImageProcessing.Open(3, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impBinary)
				ImageProcessing.Close(3, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impBinary)

				' Compute the blob analysis for the image.
				BlobAnalysis.Calculate()
				BlobAnalysis.ApplyFilter(EXCLUDE_AREA_LESS_EQUAL_50, True)

				' Calculate the number of objects inside the image and 
				' find center of gravity position of all the objects.
				' Draw the result inside the image with the draw function.
				ResultCount = BlobAnalysis.Results.Count
				For I = 1 To ResultCount Step 1
					ResultListView.Items.Add(I.ToString())
					' Blob results are indexed from 1 but ListView rows from 0, so row I - 1 is
					' the one just added.
					ResultListView.Items(I - 1).SubItems.Add(BlobAnalysis.Results.Item(I).CenterOfGravityX.ToString("####0.0"))
					ResultListView.Items(I - 1).SubItems.Add(BlobAnalysis.Results.Item(I).CenterOfGravityY.ToString("####0.0"))
				Next I
				' Marks are drawn now, before the foreground and features change, so they show the
				' first result set.
				BlobAnalysis.Results.Draw(GraphicContext, _
					Matrox.ActiveMIL.BlobAnalysis.BlobDrawOperationConstants.Mark, _
					Matrox.ActiveMIL.BlobAnalysis.BlobCriterionConstants.CenterOfGravity)

				' Filter the bolt objects from the nuts and washer objects
				' Set the foreground to dark
				' Set the Compactness feature
				' Calculate the compactness for each object
				' Calculate the number of nuts inside the image.
				' Filter the nuts from washer objects and
				' calculate the number of washers.
				BlobAnalysis.ForegroundPixelValue = Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants.UseBlack
				' Compactness must be switched on before Calculate, or filter 3 would have no
				' values to test.
				BlobAnalysis.FeatureList.Compactness = True
				BlobAnalysis.Calculate()
				BlobAnalysis.ApplyFilter(EXCLUDE_AREA_OUT_RANGE_50_50000, True)
				NumberOfNuts = BlobAnalysis.Results.Count
				' The subtractions only hold if each filter keeps a subset of the previous
				' results.
				BlobAnalysis.ApplyFilter(EXCLUDE_COMPACTNESS_LESS_EQUAL_1_5, True)
				NumberOfWashers = BlobAnalysis.Results.Count

				' Add the blob quantity information inside the listview
				BlobListView.Items.Add("Bolts")
				' Bolts are the objects the area-range filter removes, so the three counts add up
				' to ResultCount. For example, with 10 objects, 6 left after filter 2 and 2 left
				' after filter 3, this gives 4 bolts, 4 nuts and 2 washers.
				BlobListView.Items(0).SubItems.Add(Convert.ToString(ResultCount - NumberOfNuts))
				BlobListView.Items.Add("Nuts")
				BlobListView.Items(1).SubItems.Add(Convert.ToString(NumberOfNuts - NumberOfWashers))
				BlobListView.Items.Add("Washers")
				BlobListView.Items(2).SubItems.Add(Convert.ToString(NumberOfWashers))

				lblComment.Text = "There are " + ResultCount.ToString() + " objects in the image." + vbCrLf + _
					"Their center of gravity have been marked." + vbCrLf + _
					"Click <Next> or press <Enter> to end."
				cmdNext.Enabled = True
				cmdNext.Focus()
			Case Else
				' Any step other than 2 ends the demo.
				Me.Close()
		End Select
	End Sub

	Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Load the imaging buffer from the file.
            ImagePath = Application1.ActiveMILImagesPath & EXAMPLE_IMAGE
            ImageBuffer.Load(ImagePath, True)

            ' Adjust the size according to the file.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            ' Move the window to the top left.
            Me.SetDesktopLocation(0, 0)

            ' Display information.
            lblComment.Text = "This program determines the number of nuts, washers, and bolts in the displayed image and finds their center of gravity.  " & vbCrLf & _
                "Click <Next> or press <Enter> to continue."
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + vbCrLf + "Click <Next> or press <Enter> to end. ", ex.Source)
            StepNumber = 0
        End Try
    End Sub
End Class
