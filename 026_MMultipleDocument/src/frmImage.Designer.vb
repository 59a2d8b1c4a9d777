Partial Class frmImage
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

    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
    Friend WithEvents GraphicContextLeft As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents GraphicContextRight As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents HScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar

    Friend WithEvents ImageStatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents sbpImageStatusBarSize As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpImageStatusBarZoom As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpImageStatusBarROI As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblSeparator As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImage))
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.GraphicContextLeft = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.GraphicContextRight = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.HScrollBar = New System.Windows.Forms.HScrollBar
        Me.VScrollBar = New System.Windows.Forms.VScrollBar
        Me.sbpImageStatusBarSize = New System.Windows.Forms.StatusBarPanel
        Me.ImageStatusBar = New System.Windows.Forms.StatusBar
        Me.sbpImageStatusBarZoom = New System.Windows.Forms.StatusBarPanel
        Me.sbpImageStatusBarROI = New System.Windows.Forms.StatusBarPanel
        Me.lblSeparator = New System.Windows.Forms.Label
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContextLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContextRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpImageStatusBarSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpImageStatusBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpImageStatusBarROI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Image = Me.ImageBuffer
        Me.Display.Location = New System.Drawing.Point(0, 0)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(448, 328)
        Me.Display.TabIndex = 0
        '
        'GraphicContextLeft
        '
        Me.GraphicContextLeft.Enabled = True
        Me.GraphicContextLeft.Image = Me.Display.OverlayImage
        Me.GraphicContextLeft.ForegroundColor = System.Drawing.Color.Lime
        Me.GraphicContextLeft.DrawingRegion.SizeX = 120
        Me.GraphicContextLeft.DrawingRegion.SizeY = 20
        Me.GraphicContextLeft.Location = New System.Drawing.Point(152, 368)
        Me.GraphicContextLeft.Name = "GraphicContextLeft"
        Me.GraphicContextLeft.OcxState = CType(resources.GetObject("GraphicContextLeft.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContextLeft.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContextLeft.TabIndex = 1
        Me.GraphicContextLeft.Visible = False
        '
        'GraphicContextRight
        '
        Me.GraphicContextRight.Enabled = True
        Me.GraphicContextRight.Image = Me.Display.OverlayImage
        Me.GraphicContextRight.ForegroundColor = System.Drawing.Color.Cyan
        Me.GraphicContextRight.DrawingRegion.SizeX = 120
        Me.GraphicContextRight.DrawingRegion.SizeY = 20
        Me.GraphicContextRight.Location = New System.Drawing.Point(192, 368)
        Me.GraphicContextRight.Name = "GraphicContextRight"
        Me.GraphicContextRight.OcxState = CType(resources.GetObject("GraphicContextRight.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContextRight.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContextRight.TabIndex = 2
        Me.GraphicContextRight.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.CanDisplay = True
        Me.ImageBuffer.CanProcess = True
        Me.ImageBuffer.CanGrab = True
        Me.ImageBuffer.Location = New System.Drawing.Point(232, 368)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 3
        Me.ImageBuffer.Visible = False
        '
        'HScrollBar
        '
        Me.HScrollBar.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.HScrollBar.Location = New System.Drawing.Point(0, 328)
        Me.HScrollBar.Name = "HScrollBar"
        Me.HScrollBar.Size = New System.Drawing.Size(448, 17)
        Me.HScrollBar.TabIndex = 4
        '
        'VScrollBar
        '
        Me.VScrollBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar.Location = New System.Drawing.Point(448, 0)
        Me.VScrollBar.Name = "VScrollBar"
        Me.VScrollBar.Size = New System.Drawing.Size(17, 328)
        Me.VScrollBar.TabIndex = 5
        '
        'sbpImageStatusBarSize
        '
        Me.sbpImageStatusBarSize.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpImageStatusBarSize.Name = "sbpImageStatusBarSize"
        Me.sbpImageStatusBarSize.Text = "Size"
        Me.sbpImageStatusBarSize.Width = 34
        '
        'ImageStatusBar
        '
        Me.ImageStatusBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageStatusBar.Location = New System.Drawing.Point(0, 444)
        Me.ImageStatusBar.Name = "ImageStatusBar"
        Me.ImageStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpImageStatusBarSize, Me.sbpImageStatusBarZoom, Me.sbpImageStatusBarROI})
        Me.ImageStatusBar.ShowPanels = True
        Me.ImageStatusBar.Size = New System.Drawing.Size(464, 18)
        Me.ImageStatusBar.TabIndex = 6
        '
        'sbpImageStatusBarZoom
        '
        Me.sbpImageStatusBarZoom.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpImageStatusBarZoom.Name = "sbpImageStatusBarZoom"
        Me.sbpImageStatusBarZoom.Text = "Zoom"
        Me.sbpImageStatusBarZoom.Width = 42
        '
        'sbpImageStatusBarROI
        '
        Me.sbpImageStatusBarROI.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpImageStatusBarROI.Name = "sbpImageStatusBarROI"
        Me.sbpImageStatusBarROI.Text = "No ROI Set"
        Me.sbpImageStatusBarROI.Width = 70
        '
        'lblSeparator
        '
        Me.lblSeparator.Location = New System.Drawing.Point(448, 328)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(17, 18)
        Me.lblSeparator.TabIndex = 7
        '
        'frmImage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 462)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.ImageStatusBar)
        Me.Controls.Add(Me.VScrollBar)
        Me.Controls.Add(Me.HScrollBar)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.GraphicContextRight)
        Me.Controls.Add(Me.GraphicContextLeft)
        Me.Controls.Add(Me.Display)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImage"
        Me.ShowInTaskbar = False
        Me.Text = "Image"
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContextLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContextRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpImageStatusBarSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpImageStatusBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpImageStatusBarROI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
