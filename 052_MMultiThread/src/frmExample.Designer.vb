Partial Public Class frmExample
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.ImageOriginal = New AxMatrox.ActiveMIL.AxMImage()
        Me.ActiveMILThreading = New AxMatrox.ActiveMIL.AxMThreading()
        Me.ImageProcessingBottomRight = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        Me.ImageProcessingBottomLeft = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        Me.ImageProcessingTopRight = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        Me.ImageProcessingTopLeft = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        Me.GCBottomRight = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.GCBottomLeft = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.GCTopRight = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.GCTopLeft = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.ImageBottomLeft = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageBottomRight = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageTopRight = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageTopLeft = New AxMatrox.ActiveMIL.AxMImage()
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay()
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage()
        Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem()
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication()
        CType(Me.ImageOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActiveMILThreading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessingBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessingBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessingTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessingTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
        Me.lblComment.TabIndex = 8
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 9
        Me.cmdNext.Text = "Next >>"
        '
        'ImageOriginal
        '
        Me.ImageOriginal.Enabled = True
        Me.ImageOriginal.Location = New System.Drawing.Point(528, 176)
        Me.ImageOriginal.Name = "ImageOriginal"
        Me.ImageOriginal.OcxState = CType(resources.GetObject("ImageOriginal.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageOriginal.Size = New System.Drawing.Size(32, 32)
        Me.ImageOriginal.TabIndex = 23
        Me.ImageOriginal.Visible = False
        Me.ImageOriginal.SizeX = 256
        Me.ImageOriginal.SizeY = 192
        Me.ImageOriginal.NumberOfBands = 3
        '
        'ActiveMILThreading
        '
        Me.ActiveMILThreading.Enabled = True
        Me.ActiveMILThreading.Location = New System.Drawing.Point(496, 144)
        Me.ActiveMILThreading.Name = "ActiveMILThreading"
        Me.ActiveMILThreading.OcxState = CType(resources.GetObject("ActiveMILThreading.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ActiveMILThreading.Size = New System.Drawing.Size(32, 32)
        Me.ActiveMILThreading.TabIndex = 22
        Me.ActiveMILThreading.Visible = False
        '
        'ImageProcessingBottomRight
        '
        Me.ImageProcessingBottomRight.Enabled = True
        Me.ImageProcessingBottomRight.Location = New System.Drawing.Point(528, 368)
        Me.ImageProcessingBottomRight.Name = "ImageProcessingBottomRight"
        Me.ImageProcessingBottomRight.OcxState = CType(resources.GetObject("ImageProcessingBottomRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessingBottomRight.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessingBottomRight.TabIndex = 21
        Me.ImageProcessingBottomRight.Visible = False
        Me.ImageProcessingBottomRight.Source1 = Me.ImageTopRight
        Me.ImageProcessingBottomRight.Destination1 = Me.ImageBottomRight
        '
        'ImageProcessingBottomLeft
        '
        Me.ImageProcessingBottomLeft.Enabled = True
        Me.ImageProcessingBottomLeft.Location = New System.Drawing.Point(496, 368)
        Me.ImageProcessingBottomLeft.Name = "ImageProcessingBottomLeft"
        Me.ImageProcessingBottomLeft.OcxState = CType(resources.GetObject("ImageProcessingBottomLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessingBottomLeft.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessingBottomLeft.TabIndex = 20
        Me.ImageProcessingBottomLeft.Visible = False
        Me.ImageProcessingBottomLeft.Source1 = Me.ImageTopLeft
        Me.ImageProcessingBottomLeft.Destination1 = Me.ImageBottomLeft
        '
        'ImageProcessingTopRight
        '
        Me.ImageProcessingTopRight.Enabled = True
        Me.ImageProcessingTopRight.Location = New System.Drawing.Point(528, 336)
        Me.ImageProcessingTopRight.Name = "ImageProcessingTopRight"
        Me.ImageProcessingTopRight.OcxState = CType(resources.GetObject("ImageProcessingTopRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessingTopRight.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessingTopRight.TabIndex = 19
        Me.ImageProcessingTopRight.Visible = False
        Me.ImageProcessingTopRight.Source1 = Me.ImageTopRight
        Me.ImageProcessingTopRight.Source2 = 1
        Me.ImageProcessingTopRight.Destination1 = Me.ImageTopRight
        '
        'ImageProcessingTopLeft
        '
        Me.ImageProcessingTopLeft.Enabled = True
        Me.ImageProcessingTopLeft.Location = New System.Drawing.Point(496, 336)
        Me.ImageProcessingTopLeft.Name = "ImageProcessingTopLeft"
        Me.ImageProcessingTopLeft.OcxState = CType(resources.GetObject("ImageProcessingTopLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessingTopLeft.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessingTopLeft.TabIndex = 18
        Me.ImageProcessingTopLeft.Visible = False
        Me.ImageProcessingTopLeft.Source1 = Me.ImageTopLeft
        Me.ImageProcessingTopLeft.Source2 = 1
        Me.ImageProcessingTopLeft.Destination1 = Me.ImageTopLeft
        '
        'GCBottomRight
        '
        Me.GCBottomRight.Enabled = True
        Me.GCBottomRight.Location = New System.Drawing.Point(528, 304)
        Me.GCBottomRight.Name = "GCBottomRight"
        Me.GCBottomRight.OcxState = CType(resources.GetObject("GCBottomRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCBottomRight.Size = New System.Drawing.Size(32, 32)
        Me.GCBottomRight.TabIndex = 17
        Me.GCBottomRight.Visible = False
        Me.GCBottomRight.Image = Me.ImageBottomRight
        Me.GCBottomRight.DrawingRegion.StartX = 4
        Me.GCBottomRight.DrawingRegion.StartY = 4
        Me.GCBottomRight.BackgroundMode = Matrox.ActiveMIL.GraBackgroundModeConstants.M_OPAQUE
        '
        'GCBottomLeft
        '
        Me.GCBottomLeft.Enabled = True
        Me.GCBottomLeft.Location = New System.Drawing.Point(496, 304)
        Me.GCBottomLeft.Name = "GCBottomLeft"
        Me.GCBottomLeft.OcxState = CType(resources.GetObject("GCBottomLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCBottomLeft.Size = New System.Drawing.Size(32, 32)
        Me.GCBottomLeft.TabIndex = 16
        Me.GCBottomLeft.Visible = False
        Me.GCBottomLeft.Image = Me.ImageBottomLeft
        Me.GCBottomLeft.DrawingRegion.StartX = 4
        Me.GCBottomLeft.DrawingRegion.StartY = 4
        Me.GCBottomLeft.BackgroundMode = Matrox.ActiveMIL.GraBackgroundModeConstants.M_OPAQUE
        '
        'GCTopRight
        '
        Me.GCTopRight.Enabled = True
        Me.GCTopRight.Location = New System.Drawing.Point(528, 272)
        Me.GCTopRight.Name = "GCTopRight"
        Me.GCTopRight.OcxState = CType(resources.GetObject("GCTopRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCTopRight.Size = New System.Drawing.Size(32, 32)
        Me.GCTopRight.TabIndex = 15
        Me.GCTopRight.Visible = False
        Me.GCTopRight.Image = Me.ImageTopRight
        Me.GCTopRight.DrawingRegion.StartX = 4
        Me.GCTopRight.DrawingRegion.StartY = 4
        Me.GCTopRight.BackgroundMode = Matrox.ActiveMIL.GraBackgroundModeConstants.M_OPAQUE
        '
        'GCTopLeft
        '
        Me.GCTopLeft.Enabled = True
        Me.GCTopLeft.Location = New System.Drawing.Point(496, 272)
        Me.GCTopLeft.Name = "GCTopLeft"
        Me.GCTopLeft.OcxState = CType(resources.GetObject("GCTopLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GCTopLeft.Size = New System.Drawing.Size(32, 32)
        Me.GCTopLeft.TabIndex = 14
        Me.GCTopLeft.Visible = False
        Me.GCTopLeft.Image = Me.ImageTopLeft
        Me.GCTopLeft.DrawingRegion.StartX = 4
        Me.GCTopLeft.DrawingRegion.StartY = 4
        Me.GCTopLeft.BackgroundMode = Matrox.ActiveMIL.GraBackgroundModeConstants.M_OPAQUE
        '
        'ImageBottomLeft
        '
        Me.ImageBottomLeft.Enabled = True
        Me.ImageBottomLeft.Location = New System.Drawing.Point(496, 240)
        Me.ImageBottomLeft.Name = "ImageBottomLeft"
        Me.ImageBottomLeft.OcxState = CType(resources.GetObject("ImageBottomLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBottomLeft.Size = New System.Drawing.Size(32, 32)
        Me.ImageBottomLeft.TabIndex = 13
        Me.ImageBottomLeft.Visible = False
        Me.ImageBottomLeft.ParentImage = Me.ImageBuffer
        Me.ImageBottomLeft.ChildRegion.OffsetY = 192
        Me.ImageBottomLeft.ChildRegion.SizeX = 256
        Me.ImageBottomLeft.ChildRegion.SizeY = 192
        '
        'ImageBottomRight
        '
        Me.ImageBottomRight.Enabled = True
        Me.ImageBottomRight.Location = New System.Drawing.Point(528, 240)
        Me.ImageBottomRight.Name = "ImageBottomRight"
        Me.ImageBottomRight.OcxState = CType(resources.GetObject("ImageBottomRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBottomRight.Size = New System.Drawing.Size(32, 32)
        Me.ImageBottomRight.TabIndex = 12
        Me.ImageBottomRight.Visible = False
        Me.ImageBottomRight.ParentImage = Me.ImageBuffer
        Me.ImageBottomRight.ChildRegion.OffsetX = 256
        Me.ImageBottomRight.ChildRegion.OffsetY = 192
        Me.ImageBottomRight.ChildRegion.SizeX = 256
        Me.ImageBottomRight.ChildRegion.SizeY = 192
        '
        'ImageTopRight
        '
        Me.ImageTopRight.Enabled = True
        Me.ImageTopRight.Location = New System.Drawing.Point(528, 208)
        Me.ImageTopRight.Name = "ImageTopRight"
        Me.ImageTopRight.OcxState = CType(resources.GetObject("ImageTopRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTopRight.Size = New System.Drawing.Size(32, 32)
        Me.ImageTopRight.TabIndex = 11
        Me.ImageTopRight.Visible = False
        Me.ImageTopRight.ParentImage = Me.ImageBuffer
        Me.ImageTopRight.ChildRegion.OffsetX = 256
        Me.ImageTopRight.ChildRegion.SizeX = 256
        Me.ImageTopRight.ChildRegion.SizeY = 192
        '
        'ImageTopLeft
        '
        Me.ImageTopLeft.Enabled = True
        Me.ImageTopLeft.Location = New System.Drawing.Point(496, 208)
        Me.ImageTopLeft.Name = "ImageTopLeft"
        Me.ImageTopLeft.OcxState = CType(resources.GetObject("ImageTopLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTopLeft.Size = New System.Drawing.Size(32, 32)
        Me.ImageTopLeft.TabIndex = 10
        Me.ImageTopLeft.Visible = False
        Me.ImageTopLeft.ParentImage = Me.ImageBuffer
        Me.ImageTopLeft.ChildRegion.SizeX = 256
        Me.ImageTopLeft.ChildRegion.SizeY = 192
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 320)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 176)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        Me.ImageBuffer.SizeX = 512
        Me.ImageBuffer.SizeY = 384
        Me.ImageBuffer.NumberOfBands = 3
        '
        'OwnerSystem
        '
        Me.OwnerSystem.Enabled = True
        Me.OwnerSystem.Location = New System.Drawing.Point(496, 112)
        Me.OwnerSystem.Name = "OwnerSystem"
        Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
        Me.OwnerSystem.TabIndex = 1
        Me.OwnerSystem.Visible = False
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
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 414)
        Me.Controls.Add(Me.ImageOriginal)
        Me.Controls.Add(Me.ActiveMILThreading)
        Me.Controls.Add(Me.ImageProcessingBottomRight)
        Me.Controls.Add(Me.ImageProcessingBottomLeft)
        Me.Controls.Add(Me.ImageProcessingTopRight)
        Me.Controls.Add(Me.ImageProcessingTopLeft)
        Me.Controls.Add(Me.GCBottomRight)
        Me.Controls.Add(Me.GCBottomLeft)
        Me.Controls.Add(Me.GCTopRight)
        Me.Controls.Add(Me.GCTopLeft)
        Me.Controls.Add(Me.ImageBottomLeft)
        Me.Controls.Add(Me.ImageBottomRight)
        Me.Controls.Add(Me.ImageTopRight)
        Me.Controls.Add(Me.ImageTopLeft)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.OwnerSystem)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MMultiThread"
        CType(Me.ImageOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActiveMILThreading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessingBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessingBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessingTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessingTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents ImageTopLeft As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageTopRight As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageBottomRight As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageBottomLeft As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents GCTopLeft As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GCTopRight As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GCBottomLeft As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GCBottomRight As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents ImageProcessingTopLeft As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageProcessingTopRight As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageProcessingBottomLeft As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageProcessingBottomRight As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents ImageOriginal As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ActiveMILThreading As AxMatrox.ActiveMIL.AxMThreading

End Class
