Partial Class frmExample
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

    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Digitizer As AxMatrox.ActiveMIL.AxMDigitizer
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageDoubleBuffering1 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageDoubleBuffering2 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext2 As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GraphicContext1 As AxMatrox.ActiveMIL.AxMGraphicContext
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication()
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem()
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage()
        Me.Digitizer = New AxMatrox.ActiveMIL.AxMDigitizer()
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.GraphicContext2 = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        Me.ImageDoubleBuffering1 = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageDoubleBuffering2 = New AxMatrox.ActiveMIL.AxMImage()
        Me.GraphicContext1 = New AxMatrox.ActiveMIL.AxMGraphicContext()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageDoubleBuffering1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageDoubleBuffering2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 80)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 112)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 144)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.CanGrab = True
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'Digitizer
        '
        Me.Digitizer.Enabled = True
        Me.Digitizer.Location = New System.Drawing.Point(496, 280)
        Me.Digitizer.Name = "Digitizer"
        Me.Digitizer.OcxState = CType(resources.GetObject("Digitizer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Digitizer.Size = New System.Drawing.Size(32, 32)
        Me.Digitizer.Image = Me.ImageBuffer
        Me.Digitizer.GrabMode = CType(2, Matrox.ActiveMIL.DigGrabModeConstants)
        Me.Digitizer.TabIndex = 3
        Me.Digitizer.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 392)
        Me.Display.Image = Me.ImageBuffer
        Me.Display.TabIndex = 5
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
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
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
        'GraphicContext2
        '
        Me.GraphicContext2.Enabled = True
        Me.GraphicContext2.Location = New System.Drawing.Point(496, 376)
        Me.GraphicContext2.Name = "GraphicContext2"
        Me.GraphicContext2.OcxState = CType(resources.GetObject("GraphicContext2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext2.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext2.Image = Me.ImageDoubleBuffering2
        Me.GraphicContext2.DrawingRegion.StartX = 8
        Me.GraphicContext2.DrawingRegion.StartY = 8
        Me.GraphicContext2.TabIndex = 4
        Me.GraphicContext2.Visible = False
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(496, 312)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.Destination1 = Me.ImageBuffer
        Me.ImageProcessing.TabIndex = 9
        Me.ImageProcessing.Visible = False
        '
        'ImageDoubleBuffering1
        '
        Me.ImageDoubleBuffering1.Enabled = True
        Me.ImageDoubleBuffering1.Location = New System.Drawing.Point(496, 176)
        Me.ImageDoubleBuffering1.Name = "ImageDoubleBuffering1"
        Me.ImageDoubleBuffering1.OcxState = CType(resources.GetObject("ImageDoubleBuffering1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageDoubleBuffering1.Size = New System.Drawing.Size(32, 32)
        Me.ImageDoubleBuffering1.CanGrab = True
        Me.ImageDoubleBuffering1.TabIndex = 10
        Me.ImageDoubleBuffering1.Visible = False
        '
        'ImageDoubleBuffering2
        '
        Me.ImageDoubleBuffering2.Enabled = True
        Me.ImageDoubleBuffering2.Location = New System.Drawing.Point(496, 208)
        Me.ImageDoubleBuffering2.Name = "ImageDoubleBuffering2"
        Me.ImageDoubleBuffering2.OcxState = CType(resources.GetObject("ImageDoubleBuffering2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageDoubleBuffering2.Size = New System.Drawing.Size(32, 32)
        Me.ImageDoubleBuffering2.CanGrab = True
        Me.ImageDoubleBuffering2.TabIndex = 11
        Me.ImageDoubleBuffering2.Visible = False
        '
        'GraphicContext1
        '
        Me.GraphicContext1.Enabled = True
        Me.GraphicContext1.Location = New System.Drawing.Point(496, 344)
        Me.GraphicContext1.Name = "GraphicContext1"
        Me.GraphicContext1.OcxState = CType(resources.GetObject("GraphicContext1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext1.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext1.Image = Me.ImageDoubleBuffering1
        Me.GraphicContext1.DrawingRegion.StartX = 8
        Me.GraphicContext1.DrawingRegion.StartY = 8
        Me.GraphicContext1.TabIndex = 12
        Me.GraphicContext1.Visible = False
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 478)
        Me.Controls.Add(Me.GraphicContext1)
        Me.Controls.Add(Me.ImageDoubleBuffering2)
        Me.Controls.Add(Me.ImageDoubleBuffering1)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext2)
        Me.Controls.Add(Me.Digitizer)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDigDoubleBuffering"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageDoubleBuffering1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageDoubleBuffering2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
