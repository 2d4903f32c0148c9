<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdRevert = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.ctlLogo = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblDarkColour = New System.Windows.Forms.Label
        Me.lblLightColour = New System.Windows.Forms.Label
        Me.ctlSplitterTextBox = New System.Windows.Forms.Label
        Me.cmdLight = New System.Windows.Forms.Button
        Me.ctlSplitterTextBorder = New System.Windows.Forms.PictureBox
        Me.ctlSplitter = New System.Windows.Forms.PictureBox
        Me.cmdDo = New System.Windows.Forms.Button
        Me.ctlLight = New System.Windows.Forms.Button
        Me.ctlGradient = New System.Windows.Forms.Button
        Me.ctlDark = New System.Windows.Forms.Button
        Me.tipTool = New System.Windows.Forms.ToolTip(Me.components)
        Me.openFile = New System.Windows.Forms.OpenFileDialog
        Me.colourPicker = New System.Windows.Forms.ColorDialog
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ctlImage = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.ctlLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.ctlSplitterTextBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdCopy)
        Me.Panel1.Controls.Add(Me.cmdRevert)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdOpen)
        Me.Panel1.Controls.Add(Me.ctlLogo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(545, 68)
        Me.Panel1.TabIndex = 0
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmdCopy.Enabled = False
        Me.cmdCopy.Image = Global.Whitenoir.My.Resources.Resources.move_32
        Me.cmdCopy.Location = New System.Drawing.Point(72, 12)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(54, 41)
        Me.cmdCopy.TabIndex = 4
        Me.tipTool.SetToolTip(Me.cmdCopy, "click to copy this image into your clipboard")
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdRevert
        '
        Me.cmdRevert.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmdRevert.Enabled = False
        Me.cmdRevert.Image = Global.Whitenoir.My.Resources.Resources.ref_32
        Me.cmdRevert.Location = New System.Drawing.Point(132, 12)
        Me.cmdRevert.Name = "cmdRevert"
        Me.cmdRevert.Size = New System.Drawing.Size(54, 41)
        Me.cmdRevert.TabIndex = 3
        Me.tipTool.SetToolTip(Me.cmdRevert, "click to undo all changes")
        Me.cmdRevert.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmdSave.Enabled = False
        Me.cmdSave.Image = Global.Whitenoir.My.Resources.Resources.save_32
        Me.cmdSave.Location = New System.Drawing.Point(192, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(54, 41)
        Me.cmdSave.TabIndex = 4
        Me.tipTool.SetToolTip(Me.cmdSave, "click to save this image in its original folder")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmdOpen.Image = Global.Whitenoir.My.Resources.Resources.open_32
        Me.cmdOpen.Location = New System.Drawing.Point(12, 12)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(54, 41)
        Me.cmdOpen.TabIndex = 1
        Me.tipTool.SetToolTip(Me.cmdOpen, "click to import an image...")
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'ctlLogo
        '
        Me.ctlLogo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ctlLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlLogo.Image = Global.Whitenoir.My.Resources.Resources.Whitenoir
        Me.ctlLogo.Location = New System.Drawing.Point(395, 4)
        Me.ctlLogo.Name = "ctlLogo"
        Me.ctlLogo.Size = New System.Drawing.Size(138, 60)
        Me.ctlLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ctlLogo.TabIndex = 0
        Me.ctlLogo.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblDarkColour)
        Me.Panel2.Controls.Add(Me.lblLightColour)
        Me.Panel2.Controls.Add(Me.ctlSplitterTextBox)
        Me.Panel2.Controls.Add(Me.cmdLight)
        Me.Panel2.Controls.Add(Me.ctlSplitterTextBorder)
        Me.Panel2.Controls.Add(Me.ctlSplitter)
        Me.Panel2.Controls.Add(Me.cmdDo)
        Me.Panel2.Controls.Add(Me.ctlLight)
        Me.Panel2.Controls.Add(Me.ctlGradient)
        Me.Panel2.Controls.Add(Me.ctlDark)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 295)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(545, 79)
        Me.Panel2.TabIndex = 1
        '
        'lblDarkColour
        '
        Me.lblDarkColour.BackColor = System.Drawing.Color.Black
        Me.lblDarkColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDarkColour.Location = New System.Drawing.Point(377, 50)
        Me.lblDarkColour.Name = "lblDarkColour"
        Me.lblDarkColour.Size = New System.Drawing.Size(18, 18)
        Me.lblDarkColour.TabIndex = 12
        Me.tipTool.SetToolTip(Me.lblDarkColour, "click to change the dark colour")
        '
        'lblLightColour
        '
        Me.lblLightColour.BackColor = System.Drawing.Color.White
        Me.lblLightColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLightColour.Location = New System.Drawing.Point(368, 45)
        Me.lblLightColour.Name = "lblLightColour"
        Me.lblLightColour.Size = New System.Drawing.Size(18, 18)
        Me.lblLightColour.TabIndex = 11
        Me.tipTool.SetToolTip(Me.lblLightColour, "click to change the light colour")
        '
        'ctlSplitterTextBox
        '
        Me.ctlSplitterTextBox.BackColor = System.Drawing.Color.Black
        Me.ctlSplitterTextBox.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.ctlSplitterTextBox.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlSplitterTextBox.ForeColor = System.Drawing.Color.White
        Me.ctlSplitterTextBox.Location = New System.Drawing.Point(169, 49)
        Me.ctlSplitterTextBox.Name = "ctlSplitterTextBox"
        Me.ctlSplitterTextBox.Size = New System.Drawing.Size(25, 14)
        Me.ctlSplitterTextBox.TabIndex = 10
        Me.ctlSplitterTextBox.Text = "50"
        Me.ctlSplitterTextBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdLight
        '
        Me.cmdLight.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmdLight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdLight.Location = New System.Drawing.Point(362, 40)
        Me.cmdLight.Name = "cmdLight"
        Me.cmdLight.Size = New System.Drawing.Size(39, 33)
        Me.cmdLight.TabIndex = 5
        Me.tipTool.SetToolTip(Me.cmdLight, "click to change the light colour")
        Me.cmdLight.UseVisualStyleBackColor = False
        '
        'ctlSplitterTextBorder
        '
        Me.ctlSplitterTextBorder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlSplitterTextBorder.BackColor = System.Drawing.Color.Fuchsia
        Me.ctlSplitterTextBorder.BackgroundImage = Global.Whitenoir.My.Resources.Resources.Splitter_Orange
        Me.ctlSplitterTextBorder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ctlSplitterTextBorder.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.ctlSplitterTextBorder.Location = New System.Drawing.Point(166, 46)
        Me.ctlSplitterTextBorder.Name = "ctlSplitterTextBorder"
        Me.ctlSplitterTextBorder.Size = New System.Drawing.Size(31, 20)
        Me.ctlSplitterTextBorder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ctlSplitterTextBorder.TabIndex = 5
        Me.ctlSplitterTextBorder.TabStop = False
        '
        'ctlSplitter
        '
        Me.ctlSplitter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlSplitter.BackColor = System.Drawing.Color.Fuchsia
        Me.ctlSplitter.BackgroundImage = Global.Whitenoir.My.Resources.Resources.Splitter_Orange
        Me.ctlSplitter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ctlSplitter.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.ctlSplitter.Location = New System.Drawing.Point(175, 4)
        Me.ctlSplitter.Name = "ctlSplitter"
        Me.ctlSplitter.Size = New System.Drawing.Size(14, 73)
        Me.ctlSplitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ctlSplitter.TabIndex = 5
        Me.ctlSplitter.TabStop = False
        '
        'cmdDo
        '
        Me.cmdDo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDo.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.cmdDo.Enabled = False
        Me.cmdDo.Image = Global.Whitenoir.My.Resources.Resources.wiz_32
        Me.cmdDo.Location = New System.Drawing.Point(450, 6)
        Me.cmdDo.Name = "cmdDo"
        Me.cmdDo.Size = New System.Drawing.Size(83, 66)
        Me.cmdDo.TabIndex = 3
        Me.tipTool.SetToolTip(Me.cmdDo, "click to Whitenoir the image")
        Me.cmdDo.UseVisualStyleBackColor = False
        '
        'ctlLight
        '
        Me.ctlLight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlLight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ctlLight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlLight.Location = New System.Drawing.Point(8, 39)
        Me.ctlLight.Name = "ctlLight"
        Me.ctlLight.Size = New System.Drawing.Size(177, 34)
        Me.ctlLight.TabIndex = 8
        Me.tipTool.SetToolTip(Me.ctlLight, "click to change the light colour")
        Me.ctlLight.UseVisualStyleBackColor = False
        '
        'ctlGradient
        '
        Me.ctlGradient.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlGradient.BackColor = System.Drawing.Color.Black
        Me.ctlGradient.BackgroundImage = Global.Whitenoir.My.Resources.Resources.BlackAndWhite
        Me.ctlGradient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ctlGradient.Enabled = False
        Me.ctlGradient.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ctlGradient.FlatAppearance.BorderSize = 0
        Me.ctlGradient.Location = New System.Drawing.Point(8, 6)
        Me.ctlGradient.Name = "ctlGradient"
        Me.ctlGradient.Size = New System.Drawing.Size(350, 34)
        Me.ctlGradient.TabIndex = 9
        Me.tipTool.SetToolTip(Me.ctlGradient, "click to copy this image into your clipboard")
        Me.ctlGradient.UseVisualStyleBackColor = False
        '
        'ctlDark
        '
        Me.ctlDark.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlDark.BackColor = System.Drawing.Color.Black
        Me.ctlDark.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlDark.Location = New System.Drawing.Point(8, 39)
        Me.ctlDark.Name = "ctlDark"
        Me.ctlDark.Size = New System.Drawing.Size(350, 34)
        Me.ctlDark.TabIndex = 5
        Me.tipTool.SetToolTip(Me.ctlDark, "click to change the dark colour")
        Me.ctlDark.UseVisualStyleBackColor = False
        '
        'tipTool
        '
        Me.tipTool.AutoPopDelay = 2000
        Me.tipTool.InitialDelay = 500
        Me.tipTool.ReshowDelay = 100
        '
        'colourPicker
        '
        Me.colourPicker.AnyColor = True
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 1000
        '
        'ctlImage
        '
        Me.ctlImage.BackgroundImage = Global.Whitenoir.My.Resources.Resources.picts_32
        Me.ctlImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ctlImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlImage.Location = New System.Drawing.Point(0, 68)
        Me.ctlImage.Name = "ctlImage"
        Me.ctlImage.Size = New System.Drawing.Size(545, 227)
        Me.ctlImage.TabIndex = 2
        Me.ctlImage.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(545, 374)
        Me.Controls.Add(Me.ctlImage)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(519, 405)
        Me.Name = "frmMain"
        Me.Text = "  Whitenoir v1.2                www.studio-maker.example "
        Me.Panel1.ResumeLayout(False)
        CType(Me.ctlLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.ctlSplitterTextBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ctlLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDo As System.Windows.Forms.Button
    Friend WithEvents ctlImage As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRevert As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents tipTool As System.Windows.Forms.ToolTip
    Friend WithEvents ctlSplitterTextBorder As System.Windows.Forms.PictureBox
    Friend WithEvents ctlSplitter As System.Windows.Forms.PictureBox
    Friend WithEvents ctlDark As System.Windows.Forms.Button
    Friend WithEvents ctlLight As System.Windows.Forms.Button
    Friend WithEvents ctlGradient As System.Windows.Forms.Button
    Friend WithEvents ctlSplitterTextBox As System.Windows.Forms.Label
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents colourPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents lblDarkColour As System.Windows.Forms.Label
    Friend WithEvents lblLightColour As System.Windows.Forms.Label
    Friend WithEvents cmdLight As System.Windows.Forms.Button

End Class
