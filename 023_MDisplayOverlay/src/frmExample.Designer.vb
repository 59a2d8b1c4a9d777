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

#Region "ActiveMIL object definitions"
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Digitizer As AxMatrox.ActiveMIL.AxMDigitizer
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
#End Region

    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label

    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents GraphicContextLeft As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GraphicContextRight As AxMatrox.ActiveMIL.AxMGraphicContext

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.Digitizer = New AxMatrox.ActiveMIL.AxMDigitizer
        Me.GraphicContextLeft = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.GraphicContextRight = New AxMatrox.ActiveMIL.AxMGraphicContext
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContextLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContextRight, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.System1.TabIndex = 0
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
        'Digitizer
        '
        Me.Digitizer.Enabled = True
        Me.Digitizer.Location = New System.Drawing.Point(496, 176)
        Me.Digitizer.Name = "Digitizer"
        Me.Digitizer.OcxState = CType(resources.GetObject("Digitizer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Digitizer.Image = Me.ImageBuffer
        Me.Digitizer.Size = New System.Drawing.Size(32, 32)
        Me.Digitizer.TabIndex = 3
        Me.Digitizer.Visible = False
        '
        'GraphicContextLeft
        '
        Me.GraphicContextLeft.Enabled = True
        Me.GraphicContextLeft.Location = New System.Drawing.Point(496, 208)
        Me.GraphicContextLeft.Name = "GraphicContextLeft"
        Me.GraphicContextLeft.OcxState = CType(resources.GetObject("GraphicContextLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContextLeft.Image = Me.Display.OverlayImage
        Me.GraphicContextLeft.ForegroundColor = System.Drawing.Color.Lime
        Me.GraphicContextLeft.DrawingRegion.SizeX = 112
        Me.GraphicContextLeft.DrawingRegion.SizeY = 18
        Me.GraphicContextLeft.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContextLeft.TabIndex = 4
        Me.GraphicContextLeft.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Image = Me.ImageBuffer
        Me.Display.Size = New System.Drawing.Size(480, 400)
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
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Next >>"
        '
        'GraphicContextRight
        '
        Me.GraphicContextRight.Enabled = True
        Me.GraphicContextRight.Location = New System.Drawing.Point(496, 240)
        Me.GraphicContextRight.Name = "GraphicContextRight"
        Me.GraphicContextRight.OcxState = CType(resources.GetObject("GraphicContextRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContextRight.Image = Me.Display.OverlayImage
        Me.GraphicContextRight.ForegroundColor = System.Drawing.Color.Cyan
        Me.GraphicContextRight.DrawingRegion.SizeX = 112
        Me.GraphicContextRight.DrawingRegion.SizeY = 18
        Me.GraphicContextRight.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContextRight.TabIndex = 9
        Me.GraphicContextRight.Visible = False
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 486)
        Me.Controls.Add(Me.GraphicContextRight)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContextLeft)
        Me.Controls.Add(Me.Digitizer)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDisplayOverlay"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContextLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContextRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
