Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
        Me.SourceImage = New AxMatrox.ActiveMIL.AxMImage
        Me.HScrollBar = New System.Windows.Forms.HScrollBar
        Me.VScrollBar = New System.Windows.Forms.VScrollBar
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(512, 80)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(512, 112)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(512, 144)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 312)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        Me.Display.ZoomX = 2
        Me.Display.ZoomY = 2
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
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(512, 208)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 9
        Me.ImageProcessing.Visible = False
        Me.ImageProcessing.Source1 = Me.SourceImage
        Me.ImageProcessing.Destination1 = Me.ImageBuffer
        Me.ImageProcessing.Kernels.Add()
        Me.ImageProcessing.Kernels.Item(1).Put(New Integer(,) {{1, 2, 1}, {2, 4, 2}, {1, 2, 1}})
        '
        'SourceImage
        '
        Me.SourceImage.Enabled = True
        Me.SourceImage.Location = New System.Drawing.Point(512, 176)
        Me.SourceImage.Name = "SourceImage"
        Me.SourceImage.OcxState = CType(resources.GetObject("SourceImage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SourceImage.Size = New System.Drawing.Size(32, 32)
        Me.SourceImage.TabIndex = 10
        Me.SourceImage.Visible = False
        '
        'HScrollBar
        '
        Me.HScrollBar.Location = New System.Drawing.Point(8, 392)
        Me.HScrollBar.Name = "HScrollBar"
        Me.HScrollBar.Size = New System.Drawing.Size(480, 17)
        Me.HScrollBar.TabIndex = 11
        '
        'VScrollBar
        '
        Me.VScrollBar.Location = New System.Drawing.Point(488, 80)
        Me.VScrollBar.Name = "VScrollBar"
        Me.VScrollBar.Size = New System.Drawing.Size(16, 312)
        Me.VScrollBar.TabIndex = 12
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(554, 416)
        Me.Controls.Add(Me.VScrollBar)
        Me.Controls.Add(Me.HScrollBar)
        Me.Controls.Add(Me.SourceImage)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MImageConvolve"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region " Dispose "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Declaration "

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents SourceImage As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents HScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar

#End Region

End Class
