<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents Calibration As AxMatrox.ActiveMIL.Calibration.AxMCalibration
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents Measurement As AxMatrox.ActiveMIL.Measurement.AxMMeasurement
    Friend WithEvents GraphicContextText As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TsaiCalibration As AxMatrox.ActiveMIL.Calibration.AxMCalibration
    Friend WithEvents Metrology As AxMatrox.ActiveMIL.Metrology.AxMMetrology
    Friend WithEvents listResults As System.Windows.Forms.ListView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.Calibration = New AxMatrox.ActiveMIL.Calibration.AxMCalibration
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.Measurement = New AxMatrox.ActiveMIL.Measurement.AxMMeasurement
        Me.GraphicContextText = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.listResults = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.TsaiCalibration = New AxMatrox.ActiveMIL.Calibration.AxMCalibration
        Me.Metrology = New AxMatrox.ActiveMIL.Metrology.AxMMetrology
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calibration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measurement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContextText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TsaiCalibration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Metrology, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(400, 136)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(400, 168)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(400, 200)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(400, 232)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.Visible = False
        Me.GraphicContext.Image = Me.Display.OverlayImage
        Me.GraphicContext.ForegroundColor = System.Drawing.Color.Red
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 136)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(384, 304)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        Me.Display.OverlayKeyColor = System.Drawing.Color.Black
        '
        'Calibration
        '
        Me.Calibration.Enabled = True
        Me.Calibration.Location = New System.Drawing.Point(400, 264)
        Me.Calibration.Name = "Calibration"
        Me.Calibration.OcxState = CType(resources.GetObject("Calibration.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Calibration.Size = New System.Drawing.Size(32, 32)
        Me.Calibration.TabIndex = 6
        Me.Calibration.Visible = False
        Me.Calibration.CalibrationMode = Matrox.ActiveMIL.Calibration.CalCalibrationModeConstants.calPolynomial
        Me.Calibration.Grid.NumberOfRows = 10
        Me.Calibration.Grid.NumberOfColumns = 13
        Me.Calibration.Grid.RowSpacing = 1
        Me.Calibration.Grid.ColumnSpacing = 1
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(400, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 7
        Me.cmdNext.Text = "Next >>"
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(48, 16)
        Me.lblStep.TabIndex = 8
        Me.lblStep.Text = "Step 1 :"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(384, 40)
        Me.lblComment.TabIndex = 9
        '
        'Measurement
        '
        Me.Measurement.Enabled = True
        Me.Measurement.Location = New System.Drawing.Point(400, 296)
        Me.Measurement.Name = "Measurement"
        Me.Measurement.OcxState = CType(resources.GetObject("Measurement.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Measurement.Size = New System.Drawing.Size(32, 32)
        Me.Measurement.TabIndex = 10
        Me.Measurement.Visible = False
        Me.Measurement.Image = Me.ImageBuffer
        Me.Measurement.Markers.Add(Matrox.ActiveMIL.Measurement.MeasMarkerTypeConstants.measStripe)
        Me.Measurement.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterX, 160)
        Me.Measurement.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterY, 100)
        Me.Measurement.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeX, 270)
        Me.Measurement.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeY, 20)
        Me.Measurement.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measPolarity, Matrox.ActiveMIL.Measurement.MeasMarkerPolarityConstants.measPositive)
        Me.Measurement.Markers.Add(Matrox.ActiveMIL.Measurement.MeasMarkerTypeConstants.measStripe)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterX, 130)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterY, 120)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeX, 220)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeY, 20)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxAngle, 270)
        Me.Measurement.Markers.Item(2).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measPolarity, Matrox.ActiveMIL.Measurement.MeasMarkerPolarityConstants.measPositive)
        '
        'GraphicContextText
        '
        Me.GraphicContextText.Enabled = True
        Me.GraphicContextText.Location = New System.Drawing.Point(432, 232)
        Me.GraphicContextText.Name = "GraphicContextText"
        Me.GraphicContextText.OcxState = CType(resources.GetObject("GraphicContextText.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContextText.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContextText.TabIndex = 11
        Me.GraphicContextText.Visible = False
        Me.GraphicContextText.Image = Me.Display.OverlayImage
        Me.GraphicContextText.ForegroundColor = System.Drawing.Color.Yellow
        '
        'listResults
        '
        Me.listResults.AutoArrange = False
        Me.listResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listResults.Location = New System.Drawing.Point(8, 72)
        Me.listResults.Name = "listResults"
        Me.listResults.Size = New System.Drawing.Size(384, 56)
        Me.listResults.TabIndex = 12
        Me.listResults.UseCompatibleStateImageBehavior = False
        Me.listResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Unit"
        Me.ColumnHeader1.Width = 181
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Distance 1"
        Me.ColumnHeader2.Width = 94
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Distance 2"
        Me.ColumnHeader3.Width = 103
        '
        'TsaiCalibration
        '
        Me.TsaiCalibration.Enabled = True
        Me.TsaiCalibration.Location = New System.Drawing.Point(432, 264)
        Me.TsaiCalibration.Name = "TsaiCalibration"
        Me.TsaiCalibration.OcxState = CType(resources.GetObject("TsaiCalibration.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TsaiCalibration.Size = New System.Drawing.Size(32, 32)
        Me.TsaiCalibration.TabIndex = 13
        Me.TsaiCalibration.Visible = False
        Me.TsaiCalibration.CalibrationMode = Matrox.ActiveMIL.Calibration.CalCalibrationModeConstants.calPerspective
        Me.TsaiCalibration.Grid.NumberOfRows = 15
        Me.TsaiCalibration.Grid.NumberOfColumns = 14
        Me.TsaiCalibration.Grid.RowSpacing = 1
        Me.TsaiCalibration.Grid.ColumnSpacing = 1
        Me.TsaiCalibration.CoordinateSystem.Transformations.Add(Matrox.ActiveMIL.Calibration.CalTransformationTypeConstants.calTranslationAndRotation)
        Me.TsaiCalibration.CoordinateSystem.Transformations.Item(1).Translation.Z = -0.175
        Me.TsaiCalibration.CoordinateSystem.Transformations.Add(Matrox.ActiveMIL.Calibration.CalTransformationTypeConstants.calTranslationAndRotation)
        Me.TsaiCalibration.CoordinateSystem.Transformations.Item(2).Translation.Z = -4.175
        Me.TsaiCalibration.CoordinateSystem.Transformations.Add(Matrox.ActiveMIL.Calibration.CalTransformationTypeConstants.calTranslationAndRotation)
        Me.TsaiCalibration.CoordinateSystem.Transformations.Item(3).Translation.X = 1
        Me.TsaiCalibration.CoordinateSystem.Transformations.Item(3).Translation.Y = 0.3
        Me.TsaiCalibration.CoordinateSystem.Transformations.Add(Matrox.ActiveMIL.Calibration.CalTransformationTypeConstants.calTranslationAndRotation)
        Me.TsaiCalibration.CoordinateSystem.Transformations.Item(4).Rotation.Z = 12
        '
        'Metrology
        '
        Me.Metrology.Enabled = True
        Me.Metrology.Location = New System.Drawing.Point(432, 296)
        Me.Metrology.Name = "Metrology"
        Me.Metrology.OcxState = CType(resources.GetObject("Metrology.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Metrology.Size = New System.Drawing.Size(32, 32)
        Me.Metrology.TabIndex = 14
        Me.Metrology.Visible = False
        Me.Metrology.Image = Me.ImageBuffer
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 446)
        Me.Controls.Add(Me.Metrology)
        Me.Controls.Add(Me.TsaiCalibration)
        Me.Controls.Add(Me.listResults)
        Me.Controls.Add(Me.GraphicContextText)
        Me.Controls.Add(Me.Measurement)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.Calibration)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MCalibration"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measurement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContextText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TsaiCalibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Metrology, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
