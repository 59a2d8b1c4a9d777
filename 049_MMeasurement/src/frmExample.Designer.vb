<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext1 As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents listResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GraphicContext2 As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Measurement1 As AxMatrox.ActiveMIL.Measurement.AxMMeasurement
    Friend WithEvents Measurement2 As AxMatrox.ActiveMIL.Measurement.AxMMeasurement
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext1 = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.listResults = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.GraphicContext2 = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Measurement1 = New AxMatrox.ActiveMIL.Measurement.AxMMeasurement
        Me.Measurement2 = New AxMatrox.ActiveMIL.Measurement.AxMMeasurement
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measurement1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measurement2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 152)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 184)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 216)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'GraphicContext1
        '
        Me.GraphicContext1.Enabled = True
        Me.GraphicContext1.Location = New System.Drawing.Point(496, 248)
        Me.GraphicContext1.Name = "GraphicContext1"
        Me.GraphicContext1.OcxState = CType(resources.GetObject("GraphicContext1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext1.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext1.TabIndex = 4
        Me.GraphicContext1.Visible = False
        Me.GraphicContext1.Image = Me.Display.OverlayImage
        Me.GraphicContext1.DrawingRegion.StartX = 85
        Me.GraphicContext1.DrawingRegion.StartY = 85
        Me.GraphicContext1.DrawingRegion.EndX = 235
        Me.GraphicContext1.DrawingRegion.EndY = 135
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 152)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 296)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 6
        Me.lblStep.Text = "Step 1"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 40)
        Me.lblComment.TabIndex = 7
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.Text = "Next >>"
        '
        'listResults
        '
        Me.listResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listResults.Location = New System.Drawing.Point(8, 72)
        Me.listResults.Name = "listResults"
        Me.listResults.Size = New System.Drawing.Size(480, 72)
        Me.listResults.TabIndex = 9
        Me.listResults.UseCompatibleStateImageBehavior = False
        Me.listResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Statistic"
        Me.ColumnHeader1.Width = 176
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Result"
        Me.ColumnHeader2.Width = 298
        '
        'GraphicContext2
        '
        Me.GraphicContext2.Enabled = True
        Me.GraphicContext2.Location = New System.Drawing.Point(528, 248)
        Me.GraphicContext2.Name = "GraphicContext2"
        Me.GraphicContext2.OcxState = CType(resources.GetObject("GraphicContext2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext2.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext2.TabIndex = 10
        Me.GraphicContext2.Visible = False
        Me.GraphicContext2.Image = Me.Display.OverlayImage
        '
        'Measurement1
        '
        Me.Measurement1.Enabled = True
        Me.Measurement1.Location = New System.Drawing.Point(496, 280)
        Me.Measurement1.Name = "Measurement1"
        Me.Measurement1.OcxState = CType(resources.GetObject("Measurement1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Measurement1.Size = New System.Drawing.Size(32, 32)
        Me.Measurement1.TabIndex = 11
        Me.Measurement1.Visible = False
        Me.Measurement1.Image = Me.ImageBuffer
        Me.Measurement1.Markers.Add(Matrox.ActiveMIL.Measurement.MeasMarkerTypeConstants.measStripe)
        Me.Measurement1.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterX, 160)
        Me.Measurement1.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterY, 110)
        Me.Measurement1.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeX, 150)
        Me.Measurement1.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeY, 50)
        Me.Measurement1.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measPolarity, Matrox.ActiveMIL.Measurement.MeasMarkerPolarityConstants.measPositive)
        '
        'Measurement2
        '
        Me.Measurement2.Enabled = True
        Me.Measurement2.Location = New System.Drawing.Point(528, 280)
        Me.Measurement2.Name = "Measurement2"
        Me.Measurement2.OcxState = CType(resources.GetObject("Measurement2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Measurement2.Size = New System.Drawing.Size(32, 32)
        Me.Measurement2.TabIndex = 12
        Me.Measurement2.Visible = False
        Me.Measurement2.Image = Me.ImageBuffer
        Me.Measurement2.Markers.Add(Matrox.ActiveMIL.Measurement.MeasMarkerTypeConstants.measStripe)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterX, 125)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxCenterY, 120)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeX, 200)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxSizeY, 30)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measBoxAngle, 270)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measPolarity, Matrox.ActiveMIL.Measurement.MeasMarkerPolarityConstants.measPositive)
        Me.Measurement2.Markers.Item(1).Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants.measNumberOfStripes, 8)
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 454)
        Me.Controls.Add(Me.Measurement2)
        Me.Controls.Add(Me.Measurement1)
        Me.Controls.Add(Me.GraphicContext2)
        Me.Controls.Add(Me.listResults)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext1)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MMeasurement"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measurement1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measurement2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
