Partial Class frmExample

#Region "Windows Form Designer generated code"

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Friend WithEvents Application As AxMatrox.ActiveMIL.AxMApplication
  Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
  Friend WithEvents lblStep As System.Windows.Forms.Label
  Friend WithEvents lblComment As System.Windows.Forms.Label
  Friend WithEvents cmdNext As System.Windows.Forms.Button
  Friend WithEvents System1 As AxMatrox.ActiveMIL.AxMSystem
  Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
  Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
  Friend WithEvents listResults As System.Windows.Forms.ListView
  Friend WithEvents ModelFinderSingle As AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
  Friend WithEvents ModelFinderMultiple As AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
    Me.Application = New AxMatrox.ActiveMIL.AxMApplication
    Me.System1 = New AxMatrox.ActiveMIL.AxMSystem
    Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
    Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
    Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
    Me.lblStep = New System.Windows.Forms.Label
    Me.lblComment = New System.Windows.Forms.Label
    Me.cmdNext = New System.Windows.Forms.Button
    Me.listResults = New System.Windows.Forms.ListView
    Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
    Me.ModelFinderSingle = New AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
    Me.ModelFinderMultiple = New AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
    CType(Me.Application, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.System1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ModelFinderSingle, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ModelFinderMultiple, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Application
    '
    Me.Application.Enabled = True
    Me.Application.Location = New System.Drawing.Point(496, 216)
    Me.Application.Name = "Application"
    Me.Application.OcxState = CType(resources.GetObject("Application.OcxState"), System.Windows.Forms.AxHost.State)
    Me.Application.Size = New System.Drawing.Size(32, 32)
    Me.Application.TabIndex = 0
    Me.Application.Visible = False
    '
    'System1
    '
    Me.System1.Enabled = True
    Me.System1.Location = New System.Drawing.Point(496, 248)
    Me.System1.Name = "System1"
    Me.System1.OcxState = CType(resources.GetObject("System1.OcxState"), System.Windows.Forms.AxHost.State)
    Me.System1.Size = New System.Drawing.Size(32, 32)
    Me.System1.TabIndex = 1
    Me.System1.Visible = False
    '
    'ImageBuffer
    '
    Me.ImageBuffer.Enabled = True
    Me.ImageBuffer.Location = New System.Drawing.Point(496, 280)
    Me.ImageBuffer.Name = "ImageBuffer"
    Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
    Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
    Me.ImageBuffer.TabIndex = 2
    Me.ImageBuffer.Visible = False
    '
    'GraphicContext
    '
    Me.GraphicContext.Enabled = True
    Me.GraphicContext.Location = New System.Drawing.Point(496, 312)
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
    Me.Display.Location = New System.Drawing.Point(8, 216)
    Me.Display.Name = "Display"
    Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
    Me.Display.Image = Me.ImageBuffer
    Me.Display.Size = New System.Drawing.Size(480, 224)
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
    Me.lblComment.Size = New System.Drawing.Size(400, 64)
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
    'listResults
    '
    Me.listResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
    Me.listResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.listResults.Location = New System.Drawing.Point(8, 96)
    Me.listResults.Name = "listResults"
    Me.listResults.Size = New System.Drawing.Size(480, 112)
    Me.listResults.TabIndex = 11
    Me.listResults.UseCompatibleStateImageBehavior = False
    Me.listResults.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "Result"
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "Model"
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "X"
    Me.ColumnHeader3.Width = 76
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "Y"
    Me.ColumnHeader4.Width = 95
    '
    'ColumnHeader5
    '
    Me.ColumnHeader5.Text = "Angle"
    '
    'ColumnHeader6
    '
    Me.ColumnHeader6.Text = "Scale"
    '
    'ColumnHeader7
    '
    Me.ColumnHeader7.Text = "Score"
    Me.ColumnHeader7.Width = 62
    '
    'ModelFinderSingle
    '
    Me.ModelFinderSingle.Enabled = True
    Me.ModelFinderSingle.Location = New System.Drawing.Point(496, 344)
    Me.ModelFinderSingle.Name = "ModelFinderSingle"
    Me.ModelFinderSingle.OcxState = CType(resources.GetObject("ModelFinderSingle.OcxState"), System.Windows.Forms.AxHost.State)
    Me.ModelFinderSingle.Image = Me.ImageBuffer
    Dim ModelImage As New AxMatrox.ActiveMIL.AxMImage
    ModelImage.Load(Me.Application.ActiveMILImagesPath & "SingleModel.mim", True)
    Me.ModelFinderSingle.Models.AddImageModel(ModelImage, 70, 65, 81, 71)
    Me.ModelFinderSingle.Size = New System.Drawing.Size(32, 32)
    Me.ModelFinderSingle.TabIndex = 12
    Me.ModelFinderSingle.Visible = False
    '
    'ModelFinderMultiple
    '
    Me.ModelFinderMultiple.Enabled = True
    Me.ModelFinderMultiple.Location = New System.Drawing.Point(496, 376)
    Me.ModelFinderMultiple.Name = "ModelFinderMultiple"
    Me.ModelFinderMultiple.OcxState = CType(resources.GetObject("ModelFinderMultiple.OcxState"), System.Windows.Forms.AxHost.State)
    Me.ModelFinderMultiple.Image = Me.ImageBuffer
    ModelImage.Load(Me.Application.ActiveMILImagesPath & "MultipleModel.mim", True)
    Me.ModelFinderMultiple.Models.AddImageModel(ModelImage, 25, 45, 81, 71)
    Me.ModelFinderMultiple.Models.AddImageModel(ModelImage, 140, 55, 81, 51)
    Me.ModelFinderMultiple.Models.AddImageModel(ModelImage, 255, 60, 81, 41)
    For Index As Integer = 1 To 3
      Me.ModelFinderMultiple.Models(Index).NumberOfOccurrences = 10
      Me.ModelFinderMultiple.Models(Index).MinimumScale = 0.9
      Me.ModelFinderMultiple.Models(Index).MaximumScale = 1.2
    Next
    Me.ModelFinderMultiple.Size = New System.Drawing.Size(32, 32)
    Me.ModelFinderMultiple.TabIndex = 13
    Me.ModelFinderMultiple.Visible = False
    '
    'frmExample
    '
    Me.AcceptButton = Me.cmdNext
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(536, 446)
    Me.Controls.Add(Me.ModelFinderMultiple)
    Me.Controls.Add(Me.ModelFinderSingle)
    Me.Controls.Add(Me.listResults)
    Me.Controls.Add(Me.cmdNext)
    Me.Controls.Add(Me.lblComment)
    Me.Controls.Add(Me.lblStep)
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
    Me.Text = "MModelFinder"
    CType(Me.Application, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.System1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ModelFinderSingle, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ModelFinderMultiple, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
