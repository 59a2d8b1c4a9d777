Option Strict On
Option Explicit On 

' File:     MIMAGECOLOR.VB
'
' Synopsis: Uses MIL ImageProcessing functions on RGB and luminance bands.
'           Uses MIL ImageProcessing functions to increase luminance and 
'           defines color text annotations.
'

Imports Microsoft.VisualBasic.ControlChars

Imports Matrox.ActiveMIL
'NOTE : The ActiveMIL object defined by the project requires a reference to the ActiveMIL and Matrox_ActiveMIL_ImageProcessing assemblies.
'       Therefore, to run this sample the Matrox ActiveDotNET Editions components are needed by the project.

Imports Matrox.ActiveMIL.ImageProcessing

Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

    ' ====== Main Procedure ======

    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmExample)
    End Sub

    ' ========== Module level variables ==========
    Const IMAGE_FILE As String = "Bird.mim"     ' Source image file.
    ''' <summary>
    ''' The 215 used in the clip below equals IMAGE_MAX_VALUE minus this offset (255 - 40), so a
    ''' luminance value clipped to 215 still fits in an 8-bit band once 40 is added.
    ''' </summary>
    Const IMAGE_LUMINANCE_OFFSET As Integer = 40 'Luminance increase value.
    Const IMAGE_MAX_VALUE As Integer = &HFF     ' Maximum value allowed in 8-bit band
    ''' <summary>
    ''' Starts at 1 to match the "Step 1:" label set in the designer.
    ''' </summary>
    Public StepNumber As Integer = 1      ' Counts the example steps

    ' ======== frmExample_Load ========

    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Load the image file.
            LeftSubImage.Load(Application.ActiveMILImagesPath + IMAGE_FILE, False)

            ' Adjust display size.
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            ' Move the form at the top left of the screen.
            SetDesktopLocation(0, 0)

            ' Define color text annotations around the image.
            ' -----------------------------------------------

            ' Write the text in the red, green and blue bands:
            ' -------------------------------------------------

            RedBandGraphic.Text("TOUCAN")
            ' Each band has its own graphic context, so the caption is written once per band.
            GreenBandGraphic.Text("TOUCAN")
            BlueBandGraphic.Text("TOUCAN")

            lblComment.Text = _
                "A color source image was loaded on the left and color text annotations" & CrLf & _
                "were written in it.  Click <Next> or press <Enter> to continue."

        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message + CrLf + CrLf + "Click <Next> or press <Enter> to end. ", _
             ex.Source)
            ' After a failed load the counter is left at 0 rather than 1; the message above tells
            ' the user the next click ends the example.
            StepNumber = 0
        End Try
    End Sub

    ' ======== cmdNext_Click ========

    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click

        ' The step counter is adjusted before the Select, so the case is chosen by its value after
        ' that call.
        Call ExampleHelpers.AdjustStepNumber(Me)

        ' Only step 2 does image work; every other value closes the form.
        Select Case StepNumber

            Case 2

                ' Increase luminance.
                ' ------------------

                ' Disable the <Next> button. Events will be handled synchronously and
                ' it will be re-enabled on return from this event handler.
                cmdNext.Enabled = False

                ' Convert the image to a color space with a luminance band.
                ImageProcessing.Convert(ImpConversionConstants.impRGBToHLS)
                ImageProcessing.Source1 = LumSubImage
                ImageProcessing.Destination1 = LumSubImage

                ' Clip the luminance band to a max value of 215.
                ImageProcessing.Clip(ImpConditionConstants.impGreaterThan, 215, 0, 215, 0)

                ' Add the offset to the luminance band.
                ImageProcessing2.Add(True)

                ' Convert the image back to RGB.
                ImageProcessing.Source1 = RightSubImage
                ImageProcessing.Destination1 = RightSubImage
                ImageProcessing.Convert(ImpConversionConstants.impHLSToRGB)

                lblComment.Text = "Its luminance was increased using color image processing.  " & CrLf & _
                                  "Click <Next> or press <Enter> to end."

                ' Re-enable the <Next> button.
                cmdNext.Enabled = True
                ' Focus returns to the button so that <Enter>, routed through AcceptButton, can
                ' advance again.
                cmdNext.Focus()

            Case Else
                ' Example completed.
                Close()
        End Select
    End Sub

End Class
