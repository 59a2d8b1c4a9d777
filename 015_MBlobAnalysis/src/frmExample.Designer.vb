Partial Class frmExample
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExample))
		Me.Application1 = New AxMatrox.ActiveMIL.AxMApplication
		Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem
		Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
		Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
		Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
		Me.BinarizedImage = New AxMatrox.ActiveMIL.AxMImage
		Me.BlobAnalysis = New AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis
		Me.ImageProcessing = New AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
		Me.lblComment = New System.Windows.Forms.Label
		Me.cmdNext = New System.Windows.Forms.Button
		Me.lblStep = New System.Windows.Forms.Label
		Me.ResultListView = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.BlobListView = New System.Windows.Forms.ListView
		Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
		CType(Me.Application1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BinarizedImage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BlobAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Application1
		'
		Me.Application1.Enabled = True
		Me.Application1.Location = New System.Drawing.Point(440, 72)
		Me.Application1.Name = "Application1"
		Me.Application1.OcxState = CType(resources.GetObject("Application1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Application1.Size = New System.Drawing.Size(32, 32)
		Me.Application1.TabIndex = 0
		Me.Application1.TabStop = False
		Me.Application1.Visible = False
		'
		'OwnerSystem
		'
		Me.OwnerSystem.Enabled = True
		Me.OwnerSystem.Location = New System.Drawing.Point(440, 104)
		Me.OwnerSystem.Name = "OwnerSystem"
		Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
		Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
		Me.OwnerSystem.TabIndex = 1
		Me.OwnerSystem.TabStop = False
		Me.OwnerSystem.Visible = False
		'
		'ImageBuffer
		'
		Me.ImageBuffer.Enabled = True
		Me.ImageBuffer.Location = New System.Drawing.Point(440, 136)
		Me.ImageBuffer.Name = "ImageBuffer"
		Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
		Me.ImageBuffer.TabIndex = 2
		Me.ImageBuffer.TabStop = False
		Me.ImageBuffer.Visible = False
		'
		'GraphicContext
		'
		Me.GraphicContext.Enabled = True
		Me.GraphicContext.Location = New System.Drawing.Point(440, 264)
		Me.GraphicContext.Name = "GraphicContext"
		Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
		Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
		Me.GraphicContext.TabIndex = 4
		Me.GraphicContext.TabStop = False
		Me.GraphicContext.Visible = False
		Me.GraphicContext.Image = Me.ImageBuffer
		Me.GraphicContext.ForegroundColor = System.Drawing.Color.Gray
		'
		'Display
		'
		Me.Display.Enabled = True
		Me.Display.Location = New System.Drawing.Point(8, 168)
		Me.Display.Name = "Display"
		Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Display.Size = New System.Drawing.Size(424, 208)
		Me.Display.TabIndex = 5
		Me.Display.TabStop = False
		Me.Display.Image = Me.ImageBuffer
		'
		'BinarizedImage
		'
		Me.BinarizedImage.Enabled = True
		Me.BinarizedImage.Location = New System.Drawing.Point(440, 168)
		Me.BinarizedImage.Name = "BinarizedImage"
		Me.BinarizedImage.OcxState = CType(resources.GetObject("BinarizedImage.OcxState"), System.Windows.Forms.AxHost.State)
		Me.BinarizedImage.Size = New System.Drawing.Size(32, 32)
		Me.BinarizedImage.TabIndex = 6
		Me.BinarizedImage.TabStop = False
		Me.BinarizedImage.Visible = False
		Me.BinarizedImage.SizeX = 424
		Me.BinarizedImage.SizeY = 208
		'
		'BlobAnalysis
		'
		Me.BlobAnalysis.Enabled = True
		Me.BlobAnalysis.Location = New System.Drawing.Point(440, 200)
		Me.BlobAnalysis.Name = "BlobAnalysis"
		Me.BlobAnalysis.OcxState = CType(resources.GetObject("BlobAnalysis.OcxState"), System.Windows.Forms.AxHost.State)
		Me.BlobAnalysis.Size = New System.Drawing.Size(32, 32)
		Me.BlobAnalysis.TabIndex = 7
		Me.BlobAnalysis.TabStop = False
		Me.BlobAnalysis.Visible = False
		Me.BlobAnalysis.Image = Me.BinarizedImage
		Me.BlobAnalysis.Filters.Add(Matrox.ActiveMIL.BlobAnalysis.BlobFilterTypeConstants.blobExclude, Matrox.ActiveMIL.BlobAnalysis.BlobFeatureConstants.blobArea, Matrox.ActiveMIL.BlobAnalysis.BlobFilterConditionConstants.blobLessOrEqualTo, 50)
		Me.BlobAnalysis.Filters.Add(Matrox.ActiveMIL.BlobAnalysis.BlobFilterTypeConstants.blobExclude, Matrox.ActiveMIL.BlobAnalysis.BlobFeatureConstants.blobArea, Matrox.ActiveMIL.BlobAnalysis.BlobFilterConditionConstants.blobOutOfRange, 50, 50000)
		Me.BlobAnalysis.Filters.Add(Matrox.ActiveMIL.BlobAnalysis.BlobFilterTypeConstants.blobExclude, Matrox.ActiveMIL.BlobAnalysis.BlobFeatureConstants.blobCompactness, Matrox.ActiveMIL.BlobAnalysis.BlobFilterConditionConstants.blobLessOrEqualTo, 1.5)
		'
		'ImageProcessing
		'
		Me.ImageProcessing.Enabled = True
		Me.ImageProcessing.Location = New System.Drawing.Point(440, 232)
		Me.ImageProcessing.Name = "ImageProcessing"
		Me.ImageProcessing.OcxState = CType(resources.GetObject("ImageProcessing.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ImageProcessing.Size = New System.Drawing.Size(32, 32)
		Me.ImageProcessing.TabIndex = 8
		Me.ImageProcessing.TabStop = False
		Me.ImageProcessing.Visible = False
		Me.ImageProcessing.Source1 = Me.ImageBuffer
		Me.ImageProcessing.Destination1 = Me.BinarizedImage
		'
		'lblComment
		'
		Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblComment.Location = New System.Drawing.Point(8, 24)
		Me.lblComment.Name = "lblComment"
		Me.lblComment.Size = New System.Drawing.Size(424, 40)
		Me.lblComment.TabIndex = 11
		'
		'cmdNext
		'
		Me.cmdNext.Location = New System.Drawing.Point(440, 24)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.Size = New System.Drawing.Size(75, 23)
		Me.cmdNext.TabIndex = 1
		Me.cmdNext.Text = "&Next >>"
		'
		'lblStep
		'
		Me.lblStep.Location = New System.Drawing.Point(8, 8)
		Me.lblStep.Name = "lblStep"
		Me.lblStep.Size = New System.Drawing.Size(40, 20)
		Me.lblStep.TabIndex = 9
		Me.lblStep.Text = "Step 1:"
		'
		'ResultListView
		'
		Me.ResultListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
		Me.ResultListView.FullRowSelect = True
		Me.ResultListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.ResultListView.Location = New System.Drawing.Point(8, 72)
		Me.ResultListView.MultiSelect = False
		Me.ResultListView.Name = "ResultListView"
		Me.ResultListView.Size = New System.Drawing.Size(304, 88)
		Me.ResultListView.TabIndex = 12
		Me.ResultListView.TabStop = False
		Me.ResultListView.UseCompatibleStateImageBehavior = False
		Me.ResultListView.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Blobs"
		Me.ColumnHeader1.Width = 61
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Center of gravity X"
		Me.ColumnHeader2.Width = 110
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Center of gravity Y"
		Me.ColumnHeader3.Width = 109
		'
		'BlobListView
		'
		Me.BlobListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
		Me.BlobListView.FullRowSelect = True
		Me.BlobListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.BlobListView.Location = New System.Drawing.Point(320, 72)
		Me.BlobListView.MultiSelect = False
		Me.BlobListView.Name = "BlobListView"
		Me.BlobListView.Scrollable = False
		Me.BlobListView.Size = New System.Drawing.Size(112, 88)
		Me.BlobListView.TabIndex = 13
		Me.BlobListView.TabStop = False
		Me.BlobListView.UseCompatibleStateImageBehavior = False
		Me.BlobListView.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader5
		'
		Me.ColumnHeader5.Text = "Items"
		Me.ColumnHeader5.Width = 58
		'
		'ColumnHeader6
		'
		Me.ColumnHeader6.Text = "Count"
		Me.ColumnHeader6.Width = 109
		'
		'frmExample
		'
		Me.AcceptButton = Me.cmdNext
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(530, 398)
		Me.Controls.Add(Me.BlobListView)
		Me.Controls.Add(Me.ResultListView)
		Me.Controls.Add(Me.lblComment)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.lblStep)
		Me.Controls.Add(Me.ImageProcessing)
		Me.Controls.Add(Me.BlobAnalysis)
		Me.Controls.Add(Me.BinarizedImage)
		Me.Controls.Add(Me.Display)
		Me.Controls.Add(Me.GraphicContext)
		Me.Controls.Add(Me.ImageBuffer)
		Me.Controls.Add(Me.OwnerSystem)
		Me.Controls.Add(Me.Application1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmExample"
		Me.Text = "MBlobAnalysis"
		CType(Me.Application1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BinarizedImage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BlobAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageProcessing, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Application1 As AxMatrox.ActiveMIL.AxMApplication
	Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
	Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
	Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
	Friend WithEvents BinarizedImage As AxMatrox.ActiveMIL.AxMImage
	Friend WithEvents lblComment As System.Windows.Forms.Label
	Friend WithEvents cmdNext As System.Windows.Forms.Button
	Friend WithEvents lblStep As System.Windows.Forms.Label
	Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
	Friend WithEvents BlobAnalysis As AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis
	Friend WithEvents ImageProcessing As AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ResultListView As System.Windows.Forms.ListView
	Friend WithEvents BlobListView As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
#End Region 
End Class
