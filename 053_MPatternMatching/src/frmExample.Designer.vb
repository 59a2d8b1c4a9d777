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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents listResults As System.Windows.Forms.ListView
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents ImageSource As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageTarget As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents PatternMatching As AxMatrox.ActiveMIL.PatternMatching.AxMPatternMatching
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents ImageSourceChild As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageTargetChild As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageOverlayChild As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageSourceAuto As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageTargetAuto As AxMatrox.ActiveMIL.AxMImage

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.listResults = New System.Windows.Forms.ListView
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.ImageSource = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageTarget = New AxMatrox.ActiveMIL.AxMImage
        Me.PatternMatching = New AxMatrox.ActiveMIL.PatternMatching.AxMPatternMatching
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        Me.ImageSourceChild = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageTargetChild = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageOverlayChild = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageSourceAuto = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageTargetAuto = New AxMatrox.ActiveMIL.AxMImage
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatternMatching, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSourceChild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTargetChild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageOverlayChild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSourceAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTargetAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 128)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 160)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 192)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(496, 384)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Image = Me.Display.OverlayImage
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 120)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Image = Me.ImageBuffer
        Me.Display.Size = New System.Drawing.Size(480, 336)
        Me.Display.TabIndex = 5
        '
        'listResults
        '
        Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listResults.Location = New System.Drawing.Point(8, 72)
        Me.listResults.Name = "listResults"
        Me.listResults.Size = New System.Drawing.Size(480, 40)
        Me.listResults.TabIndex = 6
        Me.listResults.UseCompatibleStateImageBehavior = False
        Me.listResults.View = System.Windows.Forms.View.Details
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 7
        Me.lblStep.Text = "Step 1 :"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 40)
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
        'ImageSource
        '
        Me.ImageSource.Enabled = True
        Me.ImageSource.Location = New System.Drawing.Point(528, 224)
        Me.ImageSource.Name = "ImageSource"
        Me.ImageSource.OcxState = CType(resources.GetObject("ImageSource.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageSource.Size = New System.Drawing.Size(32, 32)
        Me.ImageSource.TabIndex = 10
        Me.ImageSource.Visible = False
        '
        'ImageTarget
        '
        Me.ImageTarget.Enabled = True
        Me.ImageTarget.Location = New System.Drawing.Point(496, 224)
        Me.ImageTarget.Name = "ImageTarget"
        Me.ImageTarget.OcxState = CType(resources.GetObject("ImageTarget.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTarget.Size = New System.Drawing.Size(32, 32)
        Me.ImageTarget.TabIndex = 11
        Me.ImageTarget.Visible = False
        '
        'PatternMatching
        '
        Me.PatternMatching.Enabled = True
        Me.PatternMatching.Location = New System.Drawing.Point(496, 352)
        Me.PatternMatching.Name = "PatternMatching"
        Me.PatternMatching.OcxState = CType(resources.GetObject("PatternMatching.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PatternMatching.Image = Me.ImageTarget
        Dim ModelSource As New AxMatrox.ActiveMIL.AxMImage
        ModelSource.Load(Me.Application.ActiveMILImagesPath & "CircuitsBoard.mim", True)
        Me.PatternMatching.Models.Add(ModelSource, 160, 80, 64, 64)
        Me.PatternMatching.Models.Add(ModelSource, 140, 160, 64, 64)
        Me.PatternMatching.Models(2).SearchAngleRange = 15
        Me.PatternMatching.Size = New System.Drawing.Size(32, 32)
        Me.PatternMatching.TabIndex = 12
        Me.PatternMatching.Visible = False
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(528, 352)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Source1 = Me.ImageSource
        Me.ImageProcessing.Destination1 = Me.ImageTarget
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 13
        Me.ImageProcessing.Visible = False
        '
        'ImageSourceChild
        '
        Me.ImageSourceChild.Enabled = True
        Me.ImageSourceChild.Location = New System.Drawing.Point(496, 288)
        Me.ImageSourceChild.Name = "ImageSourceChild"
        Me.ImageSourceChild.OcxState = CType(resources.GetObject("ImageSourceChild.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageSourceChild.ParentImage = Me.ImageSourceAuto
        Me.ImageSourceChild.Size = New System.Drawing.Size(32, 32)
        Me.ImageSourceChild.TabIndex = 14
        Me.ImageSourceChild.Visible = False
        '
        'ImageTargetChild
        '
        Me.ImageTargetChild.Enabled = True
        Me.ImageTargetChild.Location = New System.Drawing.Point(528, 288)
        Me.ImageTargetChild.Name = "ImageTargetChild"
        Me.ImageTargetChild.OcxState = CType(resources.GetObject("ImageTargetChild.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTargetChild.ParentImage = Me.ImageTargetAuto
        Me.ImageTargetChild.Size = New System.Drawing.Size(32, 32)
        Me.ImageTargetChild.TabIndex = 15
        Me.ImageTargetChild.Visible = False
        '
        'ImageOverlayChild
        '
        Me.ImageOverlayChild.Enabled = True
        Me.ImageOverlayChild.Location = New System.Drawing.Point(496, 320)
        Me.ImageOverlayChild.Name = "ImageOverlayChild"
        Me.ImageOverlayChild.OcxState = CType(resources.GetObject("ImageOverlayChild.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageOverlayChild.ParentImage = Me.Display.OverlayImage
        Me.ImageOverlayChild.Size = New System.Drawing.Size(32, 32)
        Me.ImageOverlayChild.TabIndex = 16
        Me.ImageOverlayChild.Visible = False
        '
        'ImageSourceAuto
        '
        Me.ImageSourceAuto.Enabled = True
        Me.ImageSourceAuto.Location = New System.Drawing.Point(496, 256)
        Me.ImageSourceAuto.Name = "ImageSourceAuto"
        Me.ImageSourceAuto.OcxState = CType(resources.GetObject("ImageSourceAuto.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageSourceAuto.Size = New System.Drawing.Size(32, 32)
        Me.ImageSourceAuto.TabIndex = 17
        Me.ImageSourceAuto.Visible = False
        '
        'ImageTargetAuto
        '
        Me.ImageTargetAuto.Enabled = True
        Me.ImageTargetAuto.Location = New System.Drawing.Point(528, 256)
        Me.ImageTargetAuto.Name = "ImageTargetAuto"
        Me.ImageTargetAuto.OcxState = CType(resources.GetObject("ImageTargetAuto.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTargetAuto.Size = New System.Drawing.Size(32, 32)
        Me.ImageTargetAuto.TabIndex = 18
        Me.ImageTargetAuto.Visible = False
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 478)
        Me.Controls.Add(Me.ImageTargetAuto)
        Me.Controls.Add(Me.ImageSourceAuto)
        Me.Controls.Add(Me.ImageOverlayChild)
        Me.Controls.Add(Me.ImageTargetChild)
        Me.Controls.Add(Me.ImageSourceChild)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.PatternMatching)
        Me.Controls.Add(Me.ImageTarget)
        Me.Controls.Add(Me.ImageSource)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.listResults)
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
        Me.Text = "MPatternMatching"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTarget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatternMatching, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSourceChild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTargetChild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageOverlayChild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSourceAuto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTargetAuto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
