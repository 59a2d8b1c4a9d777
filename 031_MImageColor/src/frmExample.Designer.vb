Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExample
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
	Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
	Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
	Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents LeftSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents RightSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents LumSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents RedBandSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GreenBandSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents BlueBandSubImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GreenBandGraphic As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents RedBandGraphic As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents BlueBandGraphic As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageProcessing2 As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.GreenBandGraphic = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.RedBandGraphic = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblComment = New System.Windows.Forms.Label
        Me.lblStep = New System.Windows.Forms.Label
        Me.LeftSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.RightSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.LumSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.RedBandSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.GreenBandSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.BlueBandSubImage = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        Me.BlueBandGraphic = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.ImageProcessing2 = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GreenBandGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RedBandGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LumSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RedBandSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GreenBandSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlueBandSubImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlueBandGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(288, 80)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 15
        Me.Application.Visible = False
        '
        'OwnerSystem
        '
        Me.OwnerSystem.Enabled = True
        Me.OwnerSystem.Location = New System.Drawing.Point(320, 80)
        Me.OwnerSystem.Name = "OwnerSystem"
        Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
        Me.OwnerSystem.TabIndex = 0
        Me.OwnerSystem.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(288, 112)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        Me.ImageBuffer.SizeX = 512
        Me.ImageBuffer.SizeY = 192
        Me.ImageBuffer.NumberOfBands = 3
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 76)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(273, 273)
        Me.Display.TabIndex = 1
        Me.Display.Image = Me.ImageBuffer
        '
        'GreenBandGraphic
        '
        Me.GreenBandGraphic.Enabled = True
        Me.GreenBandGraphic.Location = New System.Drawing.Point(320, 240)
        Me.GreenBandGraphic.Name = "GreenBandGraphic"
        Me.GreenBandGraphic.OcxState = CType(resources.GetObject("GreenBandGraphic.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GreenBandGraphic.Size = New System.Drawing.Size(32, 32)
        Me.GreenBandGraphic.TabIndex = 3
        Me.GreenBandGraphic.Visible = False
        Me.GreenBandGraphic.Image = Me.GreenBandSubImage
        Me.GreenBandGraphic.DrawingRegion.StartX = 8
        Me.GreenBandGraphic.DrawingRegion.StartY = 88
        '
        'RedBandGraphic
        '
        Me.RedBandGraphic.Enabled = True
        Me.RedBandGraphic.Location = New System.Drawing.Point(288, 240)
        Me.RedBandGraphic.Name = "RedBandGraphic"
        Me.RedBandGraphic.OcxState = CType(resources.GetObject("RedBandGraphic.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RedBandGraphic.Size = New System.Drawing.Size(32, 32)
        Me.RedBandGraphic.TabIndex = 4
        Me.RedBandGraphic.Visible = False
        Me.RedBandGraphic.Image = Me.RedBandSubImage
        Me.RedBandGraphic.DrawingRegion.StartX = 8
        Me.RedBandGraphic.DrawingRegion.StartY = 8
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(439, 28)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "&Next >>"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 28)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(426, 44)
        Me.lblComment.TabIndex = 8
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(40, 20)
        Me.lblStep.TabIndex = 5
        Me.lblStep.Text = "Step 1:"
        '
        'LeftSubImage
        '
        Me.LeftSubImage.Enabled = True
        Me.LeftSubImage.Location = New System.Drawing.Point(320, 112)
        Me.LeftSubImage.Name = "LeftSubImage"
        Me.LeftSubImage.OcxState = CType(resources.GetObject("LeftSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LeftSubImage.Size = New System.Drawing.Size(32, 32)
        Me.LeftSubImage.TabIndex = 9
        Me.LeftSubImage.Visible = False
        Me.LeftSubImage.ParentImage = Me.ImageBuffer
        Me.LeftSubImage.ChildRegion.SizeX = 256
        Me.LeftSubImage.ChildRegion.SizeY = 192
        '
        'RightSubImage
        '
        Me.RightSubImage.Enabled = True
        Me.RightSubImage.Location = New System.Drawing.Point(288, 144)
        Me.RightSubImage.Name = "RightSubImage"
        Me.RightSubImage.OcxState = CType(resources.GetObject("RightSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RightSubImage.Size = New System.Drawing.Size(32, 32)
        Me.RightSubImage.TabIndex = 10
        Me.RightSubImage.Visible = False
        Me.RightSubImage.ParentImage = Me.ImageBuffer
        Me.RightSubImage.ChildRegion.OffsetX = 256
        Me.RightSubImage.ChildRegion.SizeX = 256
        Me.RightSubImage.ChildRegion.SizeY = 192
        '
        'LumSubImage
        '
        Me.LumSubImage.Enabled = True
        Me.LumSubImage.Location = New System.Drawing.Point(320, 144)
        Me.LumSubImage.Name = "LumSubImage"
        Me.LumSubImage.OcxState = CType(resources.GetObject("LumSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LumSubImage.Size = New System.Drawing.Size(32, 32)
        Me.LumSubImage.TabIndex = 11
        Me.LumSubImage.Visible = False
        Me.LumSubImage.ParentImage = Me.RightSubImage
        Me.LumSubImage.ChildRegion.SizeX = 256
        Me.LumSubImage.ChildRegion.SizeY = 192
        Me.LumSubImage.ChildRegion.Band = 1
        '
        'RedBandSubImage
        '
        Me.RedBandSubImage.Enabled = True
        Me.RedBandSubImage.Location = New System.Drawing.Point(288, 176)
        Me.RedBandSubImage.Name = "RedBandSubImage"
        Me.RedBandSubImage.OcxState = CType(resources.GetObject("RedBandSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RedBandSubImage.Size = New System.Drawing.Size(32, 32)
        Me.RedBandSubImage.TabIndex = 12
        Me.RedBandSubImage.Visible = False
        Me.RedBandSubImage.ParentImage = Me.LeftSubImage
        Me.RedBandSubImage.ChildRegion.SizeX = 256
        Me.RedBandSubImage.ChildRegion.SizeY = 192
        Me.RedBandSubImage.ChildRegion.Band = 0
        '
        'GreenBandSubImage
        '
        Me.GreenBandSubImage.Enabled = True
        Me.GreenBandSubImage.Location = New System.Drawing.Point(320, 176)
        Me.GreenBandSubImage.Name = "GreenBandSubImage"
        Me.GreenBandSubImage.OcxState = CType(resources.GetObject("GreenBandSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GreenBandSubImage.Size = New System.Drawing.Size(32, 32)
        Me.GreenBandSubImage.TabIndex = 13
        Me.GreenBandSubImage.Visible = False
        Me.GreenBandSubImage.ParentImage = Me.LeftSubImage
        Me.GreenBandSubImage.ChildRegion.SizeX = 256
        Me.GreenBandSubImage.ChildRegion.SizeY = 192
        Me.GreenBandSubImage.ChildRegion.Band = 1
        '
        'BlueBandSubImage
        '
        Me.BlueBandSubImage.Enabled = True
        Me.BlueBandSubImage.Location = New System.Drawing.Point(288, 208)
        Me.BlueBandSubImage.Name = "BlueBandSubImage"
        Me.BlueBandSubImage.OcxState = CType(resources.GetObject("BlueBandSubImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BlueBandSubImage.Size = New System.Drawing.Size(32, 32)
        Me.BlueBandSubImage.TabIndex = 14
        Me.BlueBandSubImage.Visible = False
        Me.BlueBandSubImage.ParentImage = Me.LeftSubImage
        Me.BlueBandSubImage.ChildRegion.SizeX = 256
        Me.BlueBandSubImage.ChildRegion.SizeY = 192
        Me.BlueBandSubImage.ChildRegion.Band = 2
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(320, 208)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 16
        Me.ImageProcessing.Visible = False
        Me.ImageProcessing.Source1 = Me.LeftSubImage
        Me.ImageProcessing.Destination1 = Me.RightSubImage
        '
        'BlueBandGraphic
        '
        Me.BlueBandGraphic.Enabled = True
        Me.BlueBandGraphic.Location = New System.Drawing.Point(288, 272)
        Me.BlueBandGraphic.Name = "BlueBandGraphic"
        Me.BlueBandGraphic.OcxState = CType(resources.GetObject("BlueBandGraphic.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BlueBandGraphic.Size = New System.Drawing.Size(32, 32)
        Me.BlueBandGraphic.TabIndex = 17
        Me.BlueBandGraphic.Visible = False
        Me.BlueBandGraphic.Image = Me.BlueBandSubImage
        Me.BlueBandGraphic.DrawingRegion.StartX = 8
        Me.BlueBandGraphic.DrawingRegion.StartY = 172
        '
        'ImageProcessing2
        '
        Me.ImageProcessing2.Enabled = True
        Me.ImageProcessing2.Location = New System.Drawing.Point(320, 272)
        Me.ImageProcessing2.Name = "ImageProcessing2"
        Me.ImageProcessing2.OcxState = CType(resources.GetObject("ImageProcessing2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing2.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing2.TabIndex = 18
        Me.ImageProcessing2.Visible = False
        Me.ImageProcessing2.Source1 = Me.LumSubImage
        Me.ImageProcessing2.Source2 = 40
        Me.ImageProcessing2.Destination1 = Me.LumSubImage
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 358)
        Me.Controls.Add(Me.ImageProcessing2)
        Me.Controls.Add(Me.BlueBandGraphic)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.BlueBandSubImage)
        Me.Controls.Add(Me.GreenBandSubImage)
        Me.Controls.Add(Me.RedBandSubImage)
        Me.Controls.Add(Me.LumSubImage)
        Me.Controls.Add(Me.RightSubImage)
        Me.Controls.Add(Me.LeftSubImage)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.RedBandGraphic)
        Me.Controls.Add(Me.GreenBandGraphic)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.OwnerSystem)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MImageColor"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GreenBandGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RedBandGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LumSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RedBandSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GreenBandSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlueBandSubImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlueBandGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
