Imports AxMatrox.ActiveMIL

Partial Class frmExample

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Display As AxMDisplay
    Friend WithEvents ImageBuffer As AxMImage
    Friend WithEvents BoxGraphicContext As AxMGraphicContext
    Friend WithEvents GraphicContext As AxMGraphicContext
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents OwnerSystem As AxMSystem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem()
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay()
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage()
        Me.BoxGraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblStep = New System.Windows.Forms.Label()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BoxGraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OwnerSystem
        '
        Me.OwnerSystem.Enabled = True
        Me.OwnerSystem.Location = New System.Drawing.Point(288, 76)
        Me.OwnerSystem.Name = "OwnerSystem"
        Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
        Me.OwnerSystem.TabIndex = 0
        Me.OwnerSystem.Visible = False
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
        Me.ImageBuffer.SizeY = 384
        '
        'BoxGraphicContext
        '
        Me.BoxGraphicContext.Enabled = True
        Me.BoxGraphicContext.Location = New System.Drawing.Point(288, 148)
        Me.BoxGraphicContext.Name = "BoxGraphicContext"
        Me.BoxGraphicContext.OcxState = CType(resources.GetObject("BoxGraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BoxGraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.BoxGraphicContext.TabIndex = 3
        Me.BoxGraphicContext.Visible = False
        Me.BoxGraphicContext.Image = Me.ImageBuffer
        Me.BoxGraphicContext.ForegroundColor = System.Drawing.Color.White
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(288, 184)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.Visible = False
        Me.GraphicContext.Image = Me.ImageBuffer
        Me.GraphicContext.ForegroundColor = System.Drawing.Color.White
        Me.GraphicContext.DrawingRegion.StartX = 176
        Me.GraphicContext.DrawingRegion.StartY = 96
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(439, 28)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.TabIndex = 7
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
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 358)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.GraphicContext)
        Me.Controls.Add(Me.BoxGraphicContext)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.OwnerSystem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MAppStart"
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BoxGraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
