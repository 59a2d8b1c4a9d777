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
    Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Digitizer As AxMatrox.ActiveMIL.AxMDigitizer
    Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents ImageModel As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageFind1 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents ImageFind2 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents PatternMatching As AxMatrox.ActiveMIL.PatternMatching.AxMPatternMatching
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents listResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModelFinder As AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", "", ""}, -1)
        Me.Application = New AxMatrox.ActiveMIL.AxMApplication
        Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.Digitizer = New AxMatrox.ActiveMIL.AxMDigitizer
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.ImageModel = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageFind1 = New AxMatrox.ActiveMIL.AxMImage
        Me.ImageFind2 = New AxMatrox.ActiveMIL.AxMImage
        Me.PatternMatching = New AxMatrox.ActiveMIL.PatternMatching.AxMPatternMatching
        Me.ModelFinder = New AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.listResults = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageFind1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageFind2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatternMatching, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModelFinder, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ImageBuffer.SizeX = 640
        Me.ImageBuffer.SizeY = 480
        '
        'Digitizer
        '
        Me.Digitizer.Enabled = True
        Me.Digitizer.Location = New System.Drawing.Point(496, 288)
        Me.Digitizer.Name = "Digitizer"
        Me.Digitizer.OcxState = CType(resources.GetObject("Digitizer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Digitizer.Size = New System.Drawing.Size(32, 32)
        Me.Digitizer.TabIndex = 3
        Me.Digitizer.Visible = False
        Me.Digitizer.Image = Me.ImageBuffer
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(496, 256)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.Visible = False
        Me.GraphicContext.Image = Me.Display.OverlayImage
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 120)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(480, 352)
        Me.Display.TabIndex = 5
        Me.Display.Image = Me.ImageBuffer
        '
        'ImageModel
        '
        Me.ImageModel.Enabled = True
        Me.ImageModel.Location = New System.Drawing.Point(528, 192)
        Me.ImageModel.Name = "ImageModel"
        Me.ImageModel.OcxState = CType(resources.GetObject("ImageModel.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageModel.Size = New System.Drawing.Size(32, 32)
        Me.ImageModel.TabIndex = 6
        Me.ImageModel.Visible = False
        '
        'ImageFind1
        '
        Me.ImageFind1.Enabled = True
        Me.ImageFind1.Location = New System.Drawing.Point(496, 224)
        Me.ImageFind1.Name = "ImageFind1"
        Me.ImageFind1.OcxState = CType(resources.GetObject("ImageFind1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageFind1.Size = New System.Drawing.Size(32, 32)
        Me.ImageFind1.TabIndex = 7
        Me.ImageFind1.Visible = False
        '
        'ImageFind2
        '
        Me.ImageFind2.Enabled = True
        Me.ImageFind2.Location = New System.Drawing.Point(528, 224)
        Me.ImageFind2.Name = "ImageFind2"
        Me.ImageFind2.OcxState = CType(resources.GetObject("ImageFind2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageFind2.Size = New System.Drawing.Size(32, 32)
        Me.ImageFind2.TabIndex = 8
        Me.ImageFind2.Visible = False
        '
        'PatternMatching
        '
        Me.PatternMatching.Enabled = True
        Me.PatternMatching.Location = New System.Drawing.Point(496, 320)
        Me.PatternMatching.Name = "PatternMatching"
        Me.PatternMatching.OcxState = CType(resources.GetObject("PatternMatching.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PatternMatching.Size = New System.Drawing.Size(32, 32)
        Me.PatternMatching.TabIndex = 9
        Me.PatternMatching.Visible = False
        '
        'ModelFinder
        '
        Me.ModelFinder.Enabled = True
        Me.ModelFinder.Location = New System.Drawing.Point(528, 320)
        Me.ModelFinder.Name = "ModelFinder"
        Me.ModelFinder.OcxState = CType(resources.GetObject("ModelFinder.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ModelFinder.Size = New System.Drawing.Size(32, 32)
        Me.ModelFinder.TabIndex = 10
        Me.ModelFinder.Visible = False
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 11
        Me.lblStep.Text = "Step 1"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(400, 40)
        Me.lblComment.TabIndex = 12
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(416, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 13
        Me.cmdNext.Text = "Next >>"
        '
        'listResults
        '
        Me.listResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listResults.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.listResults.Location = New System.Drawing.Point(8, 72)
        Me.listResults.Name = "listResults"
        Me.listResults.Size = New System.Drawing.Size(480, 40)
        Me.listResults.TabIndex = 14
        Me.listResults.UseCompatibleStateImageBehavior = False
        Me.listResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Position X"
        Me.ColumnHeader1.Width = 103
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Position Y"
        Me.ColumnHeader2.Width = 109
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Score"
        Me.ColumnHeader3.Width = 117
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Frame Rate"
        Me.ColumnHeader4.Width = 147
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 486)
        Me.Controls.Add(Me.listResults)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.ModelFinder)
        Me.Controls.Add(Me.PatternMatching)
        Me.Controls.Add(Me.ImageFind2)
        Me.Controls.Add(Me.ImageFind1)
        Me.Controls.Add(Me.ImageModel)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext)
        Me.Controls.Add(Me.Digitizer)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.System1)
        Me.Controls.Add(Me.Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExample"
        Me.Text = "MModelTracking"
        CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Digitizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageFind1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageFind2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatternMatching, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModelFinder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
