<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radioCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radioDigitizerSize As System.Windows.Forms.RadioButton
    Friend WithEvents radio512x512 As System.Windows.Forms.RadioButton
    Friend WithEvents radio640x480 As System.Windows.Forms.RadioButton
    Friend WithEvents radio768x576 As System.Windows.Forms.RadioButton
    Friend WithEvents radio800x600 As System.Windows.Forms.RadioButton
    Friend WithEvents radio1024x768 As System.Windows.Forms.RadioButton
    Friend WithEvents radio1024x1024 As System.Windows.Forms.RadioButton
    Friend WithEvents radio1280x1024 As System.Windows.Forms.RadioButton
    Friend WithEvents radio1600x1200 As System.Windows.Forms.RadioButton
    Friend WithEvents editImageWidth As System.Windows.Forms.TextBox
    Friend WithEvents editImageHeight As System.Windows.Forms.TextBox
    Friend WithEvents cbNumberOfBands As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNewImage))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.editImageHeight = New System.Windows.Forms.TextBox
        Me.editImageWidth = New System.Windows.Forms.TextBox
        Me.radio1600x1200 = New System.Windows.Forms.RadioButton
        Me.radio1280x1024 = New System.Windows.Forms.RadioButton
        Me.radio1024x1024 = New System.Windows.Forms.RadioButton
        Me.radio1024x768 = New System.Windows.Forms.RadioButton
        Me.radio800x600 = New System.Windows.Forms.RadioButton
        Me.radio768x576 = New System.Windows.Forms.RadioButton
        Me.radio640x480 = New System.Windows.Forms.RadioButton
        Me.radio512x512 = New System.Windows.Forms.RadioButton
        Me.radioDigitizerSize = New System.Windows.Forms.RadioButton
        Me.radioCustom = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbNumberOfBands = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(296, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(296, 32)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.editImageHeight)
        Me.GroupBox1.Controls.Add(Me.editImageWidth)
        Me.GroupBox1.Controls.Add(Me.radio1600x1200)
        Me.GroupBox1.Controls.Add(Me.radio1280x1024)
        Me.GroupBox1.Controls.Add(Me.radio1024x1024)
        Me.GroupBox1.Controls.Add(Me.radio1024x768)
        Me.GroupBox1.Controls.Add(Me.radio800x600)
        Me.GroupBox1.Controls.Add(Me.radio768x576)
        Me.GroupBox1.Controls.Add(Me.radio640x480)
        Me.GroupBox1.Controls.Add(Me.radio512x512)
        Me.GroupBox1.Controls.Add(Me.radioDigitizerSize)
        Me.GroupBox1.Controls.Add(Me.radioCustom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 128)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Image size"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(168, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 21)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "x"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'editImageHeight
        '
        Me.editImageHeight.Location = New System.Drawing.Point(184, 24)
        Me.editImageHeight.Name = "editImageHeight"
        Me.editImageHeight.Size = New System.Drawing.Size(72, 21)
        Me.editImageHeight.TabIndex = 14
        Me.editImageHeight.Text = ""
        '
        'editImageWidth
        '
        Me.editImageWidth.Location = New System.Drawing.Point(96, 24)
        Me.editImageWidth.Name = "editImageWidth"
        Me.editImageWidth.Size = New System.Drawing.Size(72, 21)
        Me.editImageWidth.TabIndex = 13
        Me.editImageWidth.Text = ""
        '
        'radio1600x1200
        '
        Me.radio1600x1200.Location = New System.Drawing.Point(184, 96)
        Me.radio1600x1200.Name = "radio1600x1200"
        Me.radio1600x1200.Size = New System.Drawing.Size(88, 24)
        Me.radio1600x1200.TabIndex = 12
        Me.radio1600x1200.Text = "1600 x 1200"
        '
        'radio1280x1024
        '
        Me.radio1280x1024.Location = New System.Drawing.Point(96, 96)
        Me.radio1280x1024.Name = "radio1280x1024"
        Me.radio1280x1024.Size = New System.Drawing.Size(88, 24)
        Me.radio1280x1024.TabIndex = 11
        Me.radio1280x1024.Text = "1280 x 1024"
        '
        'radio1024x1024
        '
        Me.radio1024x1024.Location = New System.Drawing.Point(8, 96)
        Me.radio1024x1024.Name = "radio1024x1024"
        Me.radio1024x1024.Size = New System.Drawing.Size(88, 24)
        Me.radio1024x1024.TabIndex = 10
        Me.radio1024x1024.Text = "1024 x 1024"
        '
        'radio1024x768
        '
        Me.radio1024x768.Location = New System.Drawing.Point(184, 72)
        Me.radio1024x768.Name = "radio1024x768"
        Me.radio1024x768.Size = New System.Drawing.Size(88, 24)
        Me.radio1024x768.TabIndex = 9
        Me.radio1024x768.Text = "1024 x 768"
        '
        'radio800x600
        '
        Me.radio800x600.Location = New System.Drawing.Point(96, 72)
        Me.radio800x600.Name = "radio800x600"
        Me.radio800x600.Size = New System.Drawing.Size(88, 24)
        Me.radio800x600.TabIndex = 8
        Me.radio800x600.Text = "800 x 600"
        '
        'radio768x576
        '
        Me.radio768x576.Location = New System.Drawing.Point(8, 72)
        Me.radio768x576.Name = "radio768x576"
        Me.radio768x576.Size = New System.Drawing.Size(88, 24)
        Me.radio768x576.TabIndex = 7
        Me.radio768x576.Text = "768 x 576"
        '
        'radio640x480
        '
        Me.radio640x480.Location = New System.Drawing.Point(184, 48)
        Me.radio640x480.Name = "radio640x480"
        Me.radio640x480.Size = New System.Drawing.Size(88, 24)
        Me.radio640x480.TabIndex = 6
        Me.radio640x480.Text = "640 x 480"
        '
        'radio512x512
        '
        Me.radio512x512.Location = New System.Drawing.Point(96, 48)
        Me.radio512x512.Name = "radio512x512"
        Me.radio512x512.Size = New System.Drawing.Size(88, 24)
        Me.radio512x512.TabIndex = 5
        Me.radio512x512.Text = "512 x 512"
        '
        'radioDigitizerSize
        '
        Me.radioDigitizerSize.Location = New System.Drawing.Point(8, 48)
        Me.radioDigitizerSize.Name = "radioDigitizerSize"
        Me.radioDigitizerSize.Size = New System.Drawing.Size(88, 24)
        Me.radioDigitizerSize.TabIndex = 4
        Me.radioDigitizerSize.Text = "Digitizer Size"
        '
        'radioCustom
        '
        Me.radioCustom.Location = New System.Drawing.Point(8, 24)
        Me.radioCustom.Name = "radioCustom"
        Me.radioCustom.Size = New System.Drawing.Size(88, 24)
        Me.radioCustom.TabIndex = 3
        Me.radioCustom.Text = "Custom :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Number of bands :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbNumberOfBands
        '
        Me.cbNumberOfBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNumberOfBands.Items.AddRange(New Object() {"1", "3"})
        Me.cbNumberOfBands.Location = New System.Drawing.Point(112, 144)
        Me.cbNumberOfBands.Name = "cbNumberOfBands"
        Me.cbNumberOfBands.Size = New System.Drawing.Size(64, 21)
        Me.cbNumberOfBands.TabIndex = 4
        '
        'frmNewImage
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(378, 174)
        Me.Controls.Add(Me.cbNumberOfBands)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewImage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Image"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
