Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GCMaximum As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents GCMinimum As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GCSlope As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents LutShape As System.Windows.Forms.GroupBox
    Friend WithEvents tbrMaximum As System.Windows.Forms.TrackBar
    Friend WithEvents tbrMinimum As System.Windows.Forms.TrackBar
    Friend WithEvents tbrVertical As System.Windows.Forms.TrackBar
    Friend WithEvents ImageOriginal As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GCText As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents lblImageMin As System.Windows.Forms.Label
    Friend WithEvents lblImageMax As System.Windows.Forms.Label
    Friend WithEvents lblDisplayMax As System.Windows.Forms.Label
    Friend WithEvents lblComment As TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GCMaximum = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.GCMinimum = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.GCSlope = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.lblStep = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.LutShape = New System.Windows.Forms.GroupBox
        Me.lblDisplayMax = New System.Windows.Forms.Label
        Me.lblImageMax = New System.Windows.Forms.Label
        Me.lblImageMin = New System.Windows.Forms.Label
        Me.tbrVertical = New System.Windows.Forms.TrackBar
        Me.tbrMinimum = New System.Windows.Forms.TrackBar
        Me.tbrMaximum = New System.Windows.Forms.TrackBar
        Me.ImageOriginal = New AxMatrox.ActiveMIL.AxMImage
        Me.GCText = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        Me.lblComment = New System.Windows.Forms.TextBox
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCMaximum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCMinimum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LutShape.SuspendLayout()
        CType(Me.tbrVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrMinimum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrMaximum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 80)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 2
        Me.Application.TabStop = False
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 112)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 3
        Me.System1.TabStop = False
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 144)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 4
        Me.ImageBuffer.TabStop = False
        Me.ImageBuffer.Visible = False
        '
        'GCMaximum
        '
        Me.GCMaximum.Enabled = True
        Me.GCMaximum.Location = New System.Drawing.Point(496, 208)
        Me.GCMaximum.Name = "GCMaximum"
        Me.GCMaximum.OcxState = CType(resources.GetObject("GCMaximum.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCMaximum.Size = New System.Drawing.Size(32, 32)
        Me.GCMaximum.TabIndex = 6
        Me.GCMaximum.TabStop = False
        Me.GCMaximum.Visible = False
        Me.GCMaximum.Image = Me.ImageBuffer
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 88)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 256)
        Me.Display.TabIndex = 11
        Me.Display.TabStop = False
        '
        'GCMinimum
        '
        Me.GCMinimum.Enabled = True
        Me.GCMinimum.Location = New System.Drawing.Point(496, 240)
        Me.GCMinimum.Name = "GCMinimum"
        Me.GCMinimum.OcxState = CType(resources.GetObject("GCMinimum.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCMinimum.Size = New System.Drawing.Size(32, 32)
        Me.GCMinimum.TabIndex = 7
        Me.GCMinimum.TabStop = False
        Me.GCMinimum.Visible = False
        Me.GCMinimum.Image = Me.ImageBuffer
        '
        'GCSlope
        '
        Me.GCSlope.Enabled = True
        Me.GCSlope.Location = New System.Drawing.Point(496, 272)
        Me.GCSlope.Name = "GCSlope"
        Me.GCSlope.OcxState = CType(resources.GetObject("GCSlope.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCSlope.Size = New System.Drawing.Size(32, 32)
        Me.GCSlope.TabIndex = 8
        Me.GCSlope.TabStop = False
        Me.GCSlope.Visible = False
        Me.GCSlope.Image = Me.ImageBuffer
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 12
        Me.lblStep.Text = "Step 1"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Next >>"
        '
        'LutShape
        '
        Me.LutShape.Controls.Add(Me.lblDisplayMax)
        Me.LutShape.Controls.Add(Me.lblImageMax)
        Me.LutShape.Controls.Add(Me.lblImageMin)
        Me.LutShape.Controls.Add(Me.tbrVertical)
        Me.LutShape.Controls.Add(Me.tbrMinimum)
        Me.LutShape.Controls.Add(Me.tbrMaximum)
        Me.LutShape.Location = New System.Drawing.Point(8, 352)
        Me.LutShape.Name = "LutShape"
        Me.LutShape.Size = New System.Drawing.Size(480, 136)
        Me.LutShape.TabIndex = 14
        Me.LutShape.TabStop = False
        Me.LutShape.Text = "LUT Shape"
        '
        'lblDisplayMax
        '
        Me.lblDisplayMax.Location = New System.Drawing.Point(360, 16)
        Me.lblDisplayMax.Name = "lblDisplayMax"
        Me.lblDisplayMax.Size = New System.Drawing.Size(104, 16)
        Me.lblDisplayMax.TabIndex = 19
        Me.lblDisplayMax.Text = "Display Max"
        '
        'lblImageMax
        '
        Me.lblImageMax.Location = New System.Drawing.Point(16, 16)
        Me.lblImageMax.Name = "lblImageMax"
        Me.lblImageMax.Size = New System.Drawing.Size(240, 16)
        Me.lblImageMax.TabIndex = 15
        Me.lblImageMax.Text = "Image Maximum"
        '
        'lblImageMin
        '
        Me.lblImageMin.Location = New System.Drawing.Point(16, 72)
        Me.lblImageMin.Name = "lblImageMin"
        Me.lblImageMin.Size = New System.Drawing.Size(240, 16)
        Me.lblImageMin.TabIndex = 17
        Me.lblImageMin.Text = "Image Minimum"
        '
        'tbrVertical
        '
        Me.tbrVertical.Location = New System.Drawing.Point(424, 24)
        Me.tbrVertical.Name = "tbrVertical"
        Me.tbrVertical.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbrVertical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbrVertical.Size = New System.Drawing.Size(45, 104)
        Me.tbrVertical.TabIndex = 20
        Me.tbrVertical.TickFrequency = 0
        Me.tbrVertical.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'tbrMinimum
        '
        Me.tbrMinimum.Location = New System.Drawing.Point(8, 80)
        Me.tbrMinimum.Name = "tbrMinimum"
        Me.tbrMinimum.Size = New System.Drawing.Size(416, 45)
        Me.tbrMinimum.TabIndex = 18
        Me.tbrMinimum.TickFrequency = 0
        Me.tbrMinimum.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'tbrMaximum
        '
        Me.tbrMaximum.Location = New System.Drawing.Point(8, 32)
        Me.tbrMaximum.Name = "tbrMaximum"
        Me.tbrMaximum.Size = New System.Drawing.Size(416, 45)
        Me.tbrMaximum.TabIndex = 16
        Me.tbrMaximum.TickFrequency = 0
        Me.tbrMaximum.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'ImageOriginal
        '
        Me.ImageOriginal.Enabled = True
        Me.ImageOriginal.Location = New System.Drawing.Point(496, 176)
        Me.ImageOriginal.Name = "ImageOriginal"
        Me.ImageOriginal.OcxState = CType(resources.GetObject("ImageOriginal.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageOriginal.Size = New System.Drawing.Size(32, 32)
        Me.ImageOriginal.TabIndex = 5
        Me.ImageOriginal.TabStop = False
        Me.ImageOriginal.Visible = False
        '
        'GCText
        '
        Me.GCText.Enabled = True
        Me.GCText.Location = New System.Drawing.Point(496, 304)
        Me.GCText.Name = "GCText"
        Me.GCText.OcxState = CType(resources.GetObject("GCText.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCText.Size = New System.Drawing.Size(32, 32)
        Me.GCText.TabIndex = 9
        Me.GCText.TabStop = False
        Me.GCText.Visible = False
        Me.GCText.Image = Me.ImageBuffer
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(496, 336)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 10
        Me.ImageProcessing.TabStop = False
        Me.ImageProcessing.Visible = False
        Me.ImageProcessing.Source1 = Me.ImageBuffer
        '
        'lblComment
        '
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Multiline = True
        Me.lblComment.Name = "lblComment"
        Me.lblComment.ReadOnly = True
        Me.lblComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblComment.Size = New System.Drawing.Size(400, 56)
        Me.lblComment.TabIndex = 13
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 494)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.GCText)
        Me.Controls.Add(Me.ImageOriginal)
        Me.Controls.Add(Me.LutShape)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.GCSlope)
        Me.Controls.Add(Me.GCMinimum)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GCMaximum)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDisplayWindowLeveling"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCMaximum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCMinimum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCSlope, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LutShape.ResumeLayout(False)
        Me.LutShape.PerformLayout()
        CType(Me.tbrVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrMinimum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrMaximum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
