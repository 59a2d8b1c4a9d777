Partial Class frmExample
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblStep As System.Windows.Forms.Label

    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents GraphicContext1 As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents ChildImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Ocr1 As AxMatrox.ActiveMIL.CharacterRecognition.AxMCharacterRecognition
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext1 = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.ChildImage = New AxMatrox.ActiveMIL.AxMImage
        Me.Ocr1 = New AxMatrox.ActiveMIL.CharacterRecognition.AxMCharacterRecognition
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChildImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ocr1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'GraphicContext1
        '
        Me.GraphicContext1.Enabled = True
        Me.GraphicContext1.Location = New System.Drawing.Point(496, 176)
        Me.GraphicContext1.Name = "GraphicContext1"
        Me.GraphicContext1.OcxState = CType(resources.GetObject("GraphicContext1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext1.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext1.TabIndex = 4
        Me.GraphicContext1.Visible = False
        Me.GraphicContext1.Image = Me.ImageBuffer
        Me.GraphicContext1.DrawingRegion.StartX = 64
        Me.GraphicContext1.DrawingRegion.StartY = 150
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 368)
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
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
        Me.lblComment.TabIndex = 7
        Me.lblComment.Text = "Label1"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.Text = "Next >>"
        '
        'ChildImage
        '
        Me.ChildImage.Enabled = True
        Me.ChildImage.Location = New System.Drawing.Point(528, 144)
        Me.ChildImage.Name = "ChildImage"
        Me.ChildImage.OcxState = CType(resources.GetObject("ChildImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChildImage.Size = New System.Drawing.Size(32, 32)
        Me.ChildImage.TabIndex = 9
        Me.ChildImage.Visible = False
        Me.ChildImage.ParentImage = Me.ImageBuffer
        '
        'Ocr1
        '
        Me.Ocr1.Enabled = True
        Me.Ocr1.Location = New System.Drawing.Point(496, 208)
        Me.Ocr1.Name = "Ocr1"
        Me.Ocr1.OcxState = CType(resources.GetObject("Ocr1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Ocr1.Size = New System.Drawing.Size(32, 32)
        Me.Ocr1.TabIndex = 11
        Me.Ocr1.Visible = False
        Me.Ocr1.Image = Me.ImageBuffer
        Me.Ocr1.CtlFont.CharacterList = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-"
        Me.Ocr1.CtlFont.Character.SizeX = 20
        Me.Ocr1.CtlFont.Character.SizeY = 40
        Me.Ocr1.CtlFont.Character.CellSizeX = 28
        Me.Ocr1.CtlFont.Character.CellSizeY = 48
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 454)
        Me.Controls.Add(Me.Ocr1)
        Me.Controls.Add(Me.ChildImage)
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
        Me.Text = "MOcr"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChildImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ocr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
