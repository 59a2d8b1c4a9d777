Option Strict On   
Option Explicit On 

Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.EdgeFinder
Imports System.ComponentModel

' ****************************************************************************
' The EdgeFinder AxMEdgeFinder control is used in an ActiveX application 
' developed using Visual Basic .NET, part of Microsoft Visual Studio .NET
' ****************************************************************************

Public Class frmExample
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub


#End Region

    Const EXAMPLE_IMAGE As String = "Seals.mim"
    ''' <summary>
    ''' Upper bound, exclusive, on the contour count that step 4 will list.
    ''' </summary>
    Const CONTOUR_MAX_RESULTS As Integer = 100
    Public StepNumber As Integer = 1
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Build the full path of the example image.
            Dim fullPath As String = Application.ActiveMILImagesPath & EXAMPLE_IMAGE
            'Load the image
            ImageBuffer.Load(fullPath, True)
            AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)
            Me.SetDesktopLocation(0, 0)
            lblComment.Text = "This program determines the outer seal diameters in the displayed image by detecting and analysing contours with the Edge Finder control." & vbNewLine & "Click <Next> or press <Enter> to continue."
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Zero marks a failed load, matching the message that the next click ends the example.
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        AdjustStepNumber(Me)
        Select Case StepNumber
            Case 2
                '*****************************************************************************
                '     STEP 2: Find the seals edges.
                '*****************************************************************************
                cmdNext.Enabled = False '<Next> button is disabled to prevent the user from clicking it.
                EdgeFinder.Calculate() 'Calculate contour results.
                EdgeFinder.Results.Draw(GraphicContext, EdgeDrawOperationConstants.[Default], EdgeCriterionConstants.DrawItem) 'Draw the result contours in the graphic context buffer.
                lblComment.Text = EdgeFinder.Results.Count().ToString + " edges were found in the image." & vbNewLine & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True '<Next> button is enabled.
                cmdNext.Focus()

            Case 3
                '*****************************************************************************
                '     STEP 3: Filter the found seals edges.
                '*****************************************************************************
                cmdNext.Enabled = False
                ' Remove contour drawing from the previous step. 
                Dim transparentColor As Integer = ColorTranslator.ToOle(Me.Display.OverlayKeyColor)
                ' Filling the overlay with its key color makes it transparent again, so the
                ' unfiltered contours from step 2 do not remain under the filtered ones.
                Me.Display.OverlayImage.Clear(transparentColor)
                ' The filters act on the results calculated in step 2, so this step must follow
                ' it.
                EdgeFinder.ApplyFilter(EdgeFilterType.ElongationEdgeFilter, True) ' Remove elongated edges.
                EdgeFinder.ApplyFilter(EdgeFilterType.HoleEdgeFilter, True) ' Remove inner edges.
                EdgeFinder.Results.Draw(GraphicContext, EdgeDrawOperationConstants.[Default], EdgeCriterionConstants.DrawItem) 'Draw the result contours in the graphic context buffer.
                lblComment.Text = "Elongated edges and inner edges of each seal were removed." & vbNewLine & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 4
                '*****************************************************************************
                '     STEP 4: Analyze the found seal.
                '*****************************************************************************
                cmdNext.Enabled = False

                Dim strResults As String
                Dim resultId As Integer

                ' Make sure the number of found contour is less than the maximum results threshold.
                If EdgeFinder.Results.Count() > 0 And EdgeFinder.Results.Count() < CONTOUR_MAX_RESULTS Then
                    ' Reached only with 1 to 99 contours; a count of exactly CONTOUR_MAX_RESULTS
                    ' is treated as too many.
                    GraphicContext.ForegroundColor = Color.Red
                    ' The red foreground stays set on the graphic context after this call.
                    EdgeFinder.Results.Draw(GraphicContext, EdgeDrawOperationConstants.MeanFeretDiameter, EdgeCriterionConstants.DrawItem)
                    ' Show the numbers of the found contours and their mean diameter. 
                    For resultId = 1 To EdgeFinder.Results.Count()
                        ' Results are indexed from 1 while list view items are indexed from 0,
                        ' hence resultId - 1 below; the list must be empty on entry for the two to
                        ' line up.
                        With EdgeFinder.Results
                            ' Add a new item to the list view.
                            listResults.Items.Add(resultId.ToString())
                            ' Rounded to two decimals for display, for example 37.456 becomes
                            ' 37.46, written with the current culture's decimal separator.
                            strResults = Math.Round(CType(.Item(resultId), IEdgeResult).MeanFeretDiameter, 2).ToString()
                            ' Add a subitem to the list view item.
                            listResults.Items(resultId - 1).SubItems.Add(strResults)
                        End With
                    Next
                    lblComment.Text = "The mean diameter of the " & _
                                        EdgeFinder.Results.Count.ToString & " outer edges are presented below." & vbNewLine
                Else
                    lblComment.Text = "Edges have not been found or the number of found edges is greater than " & _
                                        "the specified maximum number of edges !" & vbNewLine
                End If
                ' Appended in both branches, so the prompt always follows the result text.
                lblComment.Text = lblComment.Text & "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()
            Case Else
                Me.Close()
        End Select


    End Sub
End Class
