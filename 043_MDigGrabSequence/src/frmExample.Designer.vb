<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExample
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents Digitizer As AxMatrox.ActiveMIL.AxMDigitizer
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents rbUncompressed As System.Windows.Forms.RadioButton
    Friend WithEvents rbLossyJPEG As System.Windows.Forms.RadioButton
    Friend WithEvents rbLossyJPEG2000 As System.Windows.Forms.RadioButton
    Friend WithEvents SequenceFormatBox As System.Windows.Forms.GroupBox
    Friend WithEvents checkSaveToDisk As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReplay As System.Windows.Forms.Button
    Friend WithEvents checkDrawFrameNumberAnnotations As System.Windows.Forms.CheckBox
    Friend WithEvents ActiveMILThreading As AxMatrox.ActiveMIL.AxMThreading

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication()
        Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem()
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage()
        Me.Digitizer = New AxMatrox.ActiveMIL.AxMDigitizer()
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.SequenceFormatBox = New System.Windows.Forms.GroupBox()
        Me.rbLossyJPEG2000 = New System.Windows.Forms.RadioButton()
        Me.rbLossyJPEG = New System.Windows.Forms.RadioButton()
        Me.rbUncompressed = New System.Windows.Forms.RadioButton()
        Me.checkSaveToDisk = New System.Windows.Forms.CheckBox()
        Me.cmdReplay = New System.Windows.Forms.Button()
        Me.checkDrawFrameNumberAnnotations = New System.Windows.Forms.CheckBox()
        Me.ActiveMILThreading = New AxMatrox.ActiveMIL.AxMThreading()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SequenceFormatBox.SuspendLayout()
        CType(Me.ActiveMILThreading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 184)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.TabStop = False
        Me.Application.Visible = False
        '
        'OwnerSystem
        '
        Me.OwnerSystem.Enabled = True
        Me.OwnerSystem.Location = New System.Drawing.Point(496, 216)
        Me.OwnerSystem.Name = "OwnerSystem"
        Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
        Me.OwnerSystem.TabIndex = 1
        Me.OwnerSystem.TabStop = False
        Me.OwnerSystem.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 248)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.TabStop = False
        Me.ImageBuffer.Visible = False
        Me.ImageBuffer.SizeX = 640
        Me.ImageBuffer.SizeY = 480
        Me.ImageBuffer.CanGrab = True
        '
        'Digitizer
        '
        Me.Digitizer.Enabled = True
        Me.Digitizer.Location = New System.Drawing.Point(496, 312)
        Me.Digitizer.Name = "Digitizer"
        Me.Digitizer.OcxState = CType(resources.GetObject("Digitizer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Digitizer.Size = New System.Drawing.Size(32, 32)
        Me.Digitizer.TabIndex = 3
        Me.Digitizer.TabStop = False
        Me.Digitizer.Visible = False
        Me.Digitizer.Image = Me.ImageBuffer
        Me.Digitizer.ScaleX = 0.5
        Me.Digitizer.ScaleY = 0.5
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(496, 280)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.TabStop = False
        Me.GraphicContext.Visible = False
        Me.GraphicContext.DrawingRegion.StartX = 8
        Me.GraphicContext.DrawingRegion.StartY = 8
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 208)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 264)
        Me.Display.TabIndex = 5
        Me.Display.TabStop = False
        Me.Display.Image = Me.ImageBuffer
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = "&Next >>"
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(184, 16)
        Me.lblStep.TabIndex = 7
        Me.lblStep.Text = "Step 1:"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
        Me.lblComment.TabIndex = 8
        '
        'SequenceFormatBox
        '
        Me.SequenceFormatBox.Controls.Add(Me.rbLossyJPEG2000)
        Me.SequenceFormatBox.Controls.Add(Me.rbLossyJPEG)
        Me.SequenceFormatBox.Controls.Add(Me.rbUncompressed)
        Me.SequenceFormatBox.Location = New System.Drawing.Point(8, 104)
        Me.SequenceFormatBox.Name = "SequenceFormatBox"
        Me.SequenceFormatBox.Size = New System.Drawing.Size(480, 96)
        Me.SequenceFormatBox.TabIndex = 9
        Me.SequenceFormatBox.TabStop = False
        Me.SequenceFormatBox.Text = "Sequence Format"
        '
        'rbLossyJPEG2000
        '
        Me.rbLossyJPEG2000.Enabled = False
        Me.rbLossyJPEG2000.Location = New System.Drawing.Point(8, 64)
        Me.rbLossyJPEG2000.Name = "rbLossyJPEG2000"
        Me.rbLossyJPEG2000.Size = New System.Drawing.Size(464, 24)
        Me.rbLossyJPEG2000.TabIndex = 3
        Me.rbLossyJPEG2000.Text = "Compressed images with a lossy JPEG 2000 algorithm"
        '
        'rbLossyJPEG
        '
        Me.rbLossyJPEG.Enabled = False
        Me.rbLossyJPEG.Location = New System.Drawing.Point(8, 40)
        Me.rbLossyJPEG.Name = "rbLossyJPEG"
        Me.rbLossyJPEG.Size = New System.Drawing.Size(464, 24)
        Me.rbLossyJPEG.TabIndex = 2
        Me.rbLossyJPEG.Text = "Compressed images with a lossy JPEG algorithm"
        '
        'rbUncompressed
        '
        Me.rbUncompressed.Location = New System.Drawing.Point(8, 16)
        Me.rbUncompressed.Name = "rbUncompressed"
        Me.rbUncompressed.Size = New System.Drawing.Size(464, 24)
        Me.rbUncompressed.TabIndex = 1
        Me.rbUncompressed.TabStop = True
        Me.rbUncompressed.Text = "Uncompressed images"
        '
        'checkSaveToDisk
        '
        Me.checkSaveToDisk.Location = New System.Drawing.Point(8, 80)
        Me.checkSaveToDisk.Name = "checkSaveToDisk"
        Me.checkSaveToDisk.Size = New System.Drawing.Size(160, 24)
        Me.checkSaveToDisk.TabIndex = 10
        Me.checkSaveToDisk.Text = "Save sequence to disk"
        '
        'cmdReplay
        '
        Me.cmdReplay.Enabled = False
        Me.cmdReplay.Location = New System.Drawing.Point(416, 56)
        Me.cmdReplay.Name = "cmdReplay"
        Me.cmdReplay.Size = New System.Drawing.Size(75, 23)
        Me.cmdReplay.TabIndex = 11
        Me.cmdReplay.Text = "Replay"
        '
        'checkDrawFrameNumberAnnotations
        '
        Me.checkDrawFrameNumberAnnotations.Location = New System.Drawing.Point(168, 80)
        Me.checkDrawFrameNumberAnnotations.Name = "checkDrawFrameNumberAnnotations"
        Me.checkDrawFrameNumberAnnotations.Size = New System.Drawing.Size(240, 24)
        Me.checkDrawFrameNumberAnnotations.TabIndex = 12
        Me.checkDrawFrameNumberAnnotations.Text = "Draw frame number annotations"
        '
        'ActiveMILThreading
        '
        Me.ActiveMILThreading.Enabled = True
        Me.ActiveMILThreading.Location = New System.Drawing.Point(496, 344)
        Me.ActiveMILThreading.Name = "ActiveMILThreading"
        Me.ActiveMILThreading.OcxState = CType(resources.GetObject("ActiveMILThreading.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ActiveMILThreading.Size = New System.Drawing.Size(32, 32)
        Me.ActiveMILThreading.TabIndex = 13
        Me.ActiveMILThreading.Visible = False
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(538, 478)
        Me.Controls.Add(Me.ActiveMILThreading)
        Me.Controls.Add(Me.checkDrawFrameNumberAnnotations)
        Me.Controls.Add(Me.cmdReplay)
        Me.Controls.Add(Me.checkSaveToDisk)
        Me.Controls.Add(Me.SequenceFormatBox)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext)
        Me.Controls.Add(Me.Digitizer)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.OwnerSystem)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDigGrabSequence"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SequenceFormatBox.ResumeLayout(False)
        CType(Me.ActiveMILThreading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
