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

    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents trbFocusPosition As System.Windows.Forms.TrackBar
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Digitizer As AxMatrox.ActiveMIL.AxMDigitizer
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents ImageTemp As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents ImageSource As AxMatrox.ActiveMIL.AxMImage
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
        Me.ImageSource = New AxMatrox.ActiveMIL.AxMImage()
        Me.ImageTemp = New AxMatrox.ActiveMIL.AxMImage()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.trbFocusPosition = New System.Windows.Forms.TrackBar()
        Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing()
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbFocusPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application
        '
        Me.Application.Enabled = True
        Me.Application.Location = New System.Drawing.Point(496, 136)
        Me.Application.Name = "Application"
        Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application.Size = New System.Drawing.Size(32, 32)
        Me.Application.TabIndex = 0
        Me.Application.Visible = False
        '
        'System1
        '
        Me.System1.Enabled = True
        Me.System1.Location = New System.Drawing.Point(496, 168)
        Me.System1.Name = "System1"
        Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.System1.Size = New System.Drawing.Size(32, 32)
        Me.System1.TabIndex = 1
        Me.System1.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(496, 200)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'Digitizer
        '
        Me.Digitizer.Enabled = True
        Me.Digitizer.Location = New System.Drawing.Point(496, 296)
        Me.Digitizer.Name = "Digitizer"
        Me.Digitizer.OcxState = CType(resources.GetObject("Digitizer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Digitizer.Size = New System.Drawing.Size(32, 32)
        Me.Digitizer.TabIndex = 3
        Me.Digitizer.Visible = False
        Me.Digitizer.Image = Me.ImageBuffer
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 128)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 328)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        '
        'ImageSource
        '
        Me.ImageSource.Enabled = True
        Me.ImageSource.Location = New System.Drawing.Point(496, 232)
        Me.ImageSource.Name = "ImageSource"
        Me.ImageSource.OcxState = CType(resources.GetObject("ImageSource.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageSource.Size = New System.Drawing.Size(32, 32)
        Me.ImageSource.TabIndex = 6
        Me.ImageSource.Visible = False
        '
        'ImageTemp
        '
        Me.ImageTemp.Enabled = True
        Me.ImageTemp.Location = New System.Drawing.Point(496, 264)
        Me.ImageTemp.Name = "ImageTemp"
        Me.ImageTemp.OcxState = CType(resources.GetObject("ImageTemp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageTemp.Size = New System.Drawing.Size(32, 32)
        Me.ImageTemp.TabIndex = 7
        Me.ImageTemp.Visible = False
        Me.ImageTemp.SizeX = 512
        Me.ImageTemp.SizeY = 512
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 8
        Me.lblStep.Text = "Step 1"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 48)
        Me.lblComment.TabIndex = 9
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 10
        Me.cmdNext.Text = "Next >>"
        '
        'trbFocusPosition
        '
        Me.trbFocusPosition.Enabled = False
        Me.trbFocusPosition.Location = New System.Drawing.Point(8, 80)
        Me.trbFocusPosition.Maximum = 99
        Me.trbFocusPosition.Name = "trbFocusPosition"
        Me.trbFocusPosition.Size = New System.Drawing.Size(488, 45)
        Me.trbFocusPosition.TabIndex = 11
        Me.trbFocusPosition.TabStop = False
        Me.trbFocusPosition.TickFrequency = 0
        Me.trbFocusPosition.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trbFocusPosition.Value = 10
        '
        'ImageProcessing
        '
        Me.ImageProcessing.Enabled = True
        Me.ImageProcessing.Location = New System.Drawing.Point(496, 328)
        Me.ImageProcessing.Name = "ImageProcessing"
        Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
        Me.ImageProcessing.TabIndex = 12
        Me.ImageProcessing.Visible = False
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 462)
        Me.Controls.Add(Me.ImageProcessing)
        Me.Controls.Add(Me.trbFocusPosition)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.ImageTemp)
        Me.Controls.Add(Me.ImageSource)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.Digitizer)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MDigAutoFocus"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbFocusPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
