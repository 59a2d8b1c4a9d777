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

    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents ChildImage00 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ChildImage01 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ChildImage10 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ChildImage11 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageReal As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageImaginary As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents GraphicContext1 As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GraphicContext2 As AxMatrox.ActiveMIL.AxMGraphicContext
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext1 = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.ChildImage00 = New AxMatrox.ActiveMIL.AxMImage
        Me.ChildImage01 = New AxMatrox.ActiveMIL.AxMImage
        Me.ChildImage10 = New AxMatrox.ActiveMIL.AxMImage
        Me.ChildImage11 = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageReal = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageImaginary = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext2 = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageReal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageImaginary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 72)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 104)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 136)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        Me.ImageBuffer.SizeX = 512
        Me.ImageBuffer.SizeY = 512
        '
        'GraphicContext1
        '
        Me.GraphicContext1.Enabled = True
        Me.GraphicContext1.Location = New System.Drawing.Point(496, 264)
        Me.GraphicContext1.Name = "GraphicContext1"
        Me.GraphicContext1.OcxState = CType(resources.GetObject("GraphicContext1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext1.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext1.TabIndex = 4
        Me.GraphicContext1.Visible = False
        Me.GraphicContext1.Image = Me.ImageBuffer
        Me.GraphicContext1.DrawingRegion.CenterX = 63
        Me.GraphicContext1.DrawingRegion.CenterY = 383
        Me.GraphicContext1.DrawingRegion.SizeX = 16
        Me.GraphicContext1.DrawingRegion.SizeY = 16
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 72)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 384)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 6
        Me.cmdNext.Text = "Next >>"
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 7
        Me.lblStep.Text = "Step 1"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 40)
        Me.lblComment.TabIndex = 8
        '
        'ChildImage00
        '
        Me.ChildImage00.Enabled = True
        Me.ChildImage00.Location = New System.Drawing.Point(496, 168)
        Me.ChildImage00.Name = "ChildImage00"
        Me.ChildImage00.OcxState = CType(resources.GetObject("ChildImage00.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage00.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage00.TabIndex = 9
        Me.ChildImage00.Visible = False
        Me.ChildImage00.ParentImage = Me.ImageBuffer
        Me.ChildImage00.ChildRegion.SizeX = 256
        Me.ChildImage00.ChildRegion.SizeY = 256
        '
        'ChildImage01
        '
        Me.ChildImage01.Enabled = True
        Me.ChildImage01.Location = New System.Drawing.Point(528, 168)
        Me.ChildImage01.Name = "ChildImage01"
        Me.ChildImage01.OcxState = CType(resources.GetObject("ChildImage01.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage01.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage01.TabIndex = 10
        Me.ChildImage01.Visible = False
        Me.ChildImage01.ParentImage = Me.ImageBuffer
        Me.ChildImage01.ChildRegion.OffsetX = 256
        Me.ChildImage01.ChildRegion.SizeX = 256
        Me.ChildImage01.ChildRegion.SizeY = 256
        '
        'ChildImage10
        '
        Me.ChildImage10.Enabled = True
        Me.ChildImage10.Location = New System.Drawing.Point(496, 200)
        Me.ChildImage10.Name = "ChildImage10"
        Me.ChildImage10.OcxState = CType(resources.GetObject("ChildImage10.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage10.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage10.TabIndex = 11
        Me.ChildImage10.Visible = False
        Me.ChildImage10.ParentImage = Me.ImageBuffer
        Me.ChildImage10.ChildRegion.OffsetY = 256
        Me.ChildImage10.ChildRegion.SizeX = 256
        Me.ChildImage10.ChildRegion.SizeY = 256
        '
        'ChildImage11
        '
        Me.ChildImage11.Enabled = True
        Me.ChildImage11.Location = New System.Drawing.Point(528, 200)
        Me.ChildImage11.Name = "ChildImage11"
        Me.ChildImage11.OcxState = CType(resources.GetObject("ChildImage11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage11.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage11.TabIndex = 12
        Me.ChildImage11.Visible = False
        Me.ChildImage11.ParentImage = Me.ImageBuffer
        Me.ChildImage11.ChildRegion.OffsetX = 256
        Me.ChildImage11.ChildRegion.OffsetY = 256
        Me.ChildImage11.ChildRegion.SizeX = 256
        Me.ChildImage11.ChildRegion.SizeY = 256
        '
        'ImageReal
        '
        Me.ImageReal.Enabled = True
        Me.ImageReal.Location = New System.Drawing.Point(496, 232)
        Me.ImageReal.Name = "ImageReal"
        Me.ImageReal.OcxState = CType(resources.GetObject("ImageReal.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageReal.Size = New System.Drawing.Size(32, 32)
        Me.ImageReal.TabIndex = 13
        Me.ImageReal.Visible = False
        Me.ImageReal.SizeX = 256
        Me.ImageReal.SizeY = 256
        Me.ImageReal.DataDepth = 32
        '
        'ImageImaginary
        '
        Me.ImageImaginary.Enabled = True
        Me.ImageImaginary.Location = New System.Drawing.Point(528, 232)
        Me.ImageImaginary.Name = "ImageImaginary"
        Me.ImageImaginary.OcxState = CType(resources.GetObject("ImageImaginary.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageImaginary.Size = New System.Drawing.Size(32, 32)
        Me.ImageImaginary.TabIndex = 14
        Me.ImageImaginary.Visible = False
        Me.ImageImaginary.SizeX = 256
        Me.ImageImaginary.SizeY = 256
        Me.ImageImaginary.DataDepth = 32
        '
        'GraphicContext2
        '
        Me.GraphicContext2.Enabled = True
        Me.GraphicContext2.Location = New System.Drawing.Point(528, 264)
        Me.GraphicContext2.Name = "GraphicContext2"
        Me.GraphicContext2.OcxState = CType(resources.GetObject("GraphicContext2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext2.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext2.TabIndex = 15
        Me.GraphicContext2.Visible = False
        Me.GraphicContext2.Image = Me.ImageBuffer
        Me.GraphicContext2.DrawingRegion.CenterX = 191
        Me.GraphicContext2.DrawingRegion.CenterY = 383
        Me.GraphicContext2.DrawingRegion.SizeX = 16
        Me.GraphicContext2.DrawingRegion.SizeY = 16
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(496, 296)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 16
        Me.ImageProcessing.Visible = False
        Me.ImageProcessing.Source1 = Me.ChildImage00
        Me.ImageProcessing.Destination1 = Me.ImageReal
        Me.ImageProcessing.Destination2 = Me.ImageImaginary
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 462)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.GraphicContext2)
        Me.Controls.Add(Me.ImageImaginary)
        Me.Controls.Add(Me.ImageReal)
        Me.Controls.Add(Me.ChildImage11)
        Me.Controls.Add(Me.ChildImage10)
        Me.Controls.Add(Me.ChildImage01)
        Me.Controls.Add(Me.ChildImage00)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.cmdNext)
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
        Me.Text = "MImageFFT"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageReal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageImaginary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
