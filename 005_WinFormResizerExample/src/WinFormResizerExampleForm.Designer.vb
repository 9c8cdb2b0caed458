<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormResizerExampleForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents pbxTitle As System.Windows.Forms.PictureBox
    Friend WithEvents iml As System.Windows.Forms.ImageList
    Friend WithEvents grpControl As System.Windows.Forms.GroupBox
    Friend WithEvents tab As System.Windows.Forms.TabControl
    Friend WithEvents tpgLayout As System.Windows.Forms.TabPage
    Friend WithEvents btnChangeFont As System.Windows.Forms.Button
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents btnChangeSize As System.Windows.Forms.Button
    Friend WithEvents tpgImage As System.Windows.Forms.TabPage
    Friend WithEvents btnChangeForegroundImage As System.Windows.Forms.Button
    Friend WithEvents btnChangeBackgroundImage As System.Windows.Forms.Button
    Friend WithEvents lstLayoutStyle As System.Windows.Forms.ListBox
    Friend WithEvents lblBackgroundImageLayoutStyle As System.Windows.Forms.Label
    Friend WithEvents btnRemoveControl As System.Windows.Forms.Button
    Friend WithEvents btnAddControl As System.Windows.Forms.Button
    Friend WithEvents grpOutput As System.Windows.Forms.GroupBox
    Friend WithEvents btnControl4 As System.Windows.Forms.Button
    Friend WithEvents btnControl3 As System.Windows.Forms.Button
    Friend WithEvents btnControl2 As System.Windows.Forms.Button
    Friend WithEvents btnControl1 As System.Windows.Forms.Button
    Friend WithEvents WinFormResizer1 As FengariSystem.Windows.Forms.WinFormResizer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WinFormResizerExampleForm))
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.pbxTitle = New System.Windows.Forms.PictureBox
        Me.iml = New System.Windows.Forms.ImageList(Me.components)
        Me.grpControl = New System.Windows.Forms.GroupBox
        Me.tab = New System.Windows.Forms.TabControl
        Me.tpgLayout = New System.Windows.Forms.TabPage
        Me.btnChangeFont = New System.Windows.Forms.Button
        Me.btnMove = New System.Windows.Forms.Button
        Me.btnChangeSize = New System.Windows.Forms.Button
        Me.tpgImage = New System.Windows.Forms.TabPage
        Me.btnChangeForegroundImage = New System.Windows.Forms.Button
        Me.btnChangeBackgroundImage = New System.Windows.Forms.Button
        Me.lstLayoutStyle = New System.Windows.Forms.ListBox
        Me.lblBackgroundImageLayoutStyle = New System.Windows.Forms.Label
        Me.btnRemoveControl = New System.Windows.Forms.Button
        Me.btnAddControl = New System.Windows.Forms.Button
        Me.grpOutput = New System.Windows.Forms.GroupBox
        Me.btnControl4 = New System.Windows.Forms.Button
        Me.btnControl3 = New System.Windows.Forms.Button
        Me.btnControl2 = New System.Windows.Forms.Button
        Me.btnControl1 = New System.Windows.Forms.Button
        Me.WinFormResizer1 = New FengariSystem.Windows.Forms.WinFormResizer(Me.components)
        Me.pnlTitle.SuspendLayout()
        Me.grpControl.SuspendLayout()
        Me.tab.SuspendLayout()
        Me.tpgLayout.SuspendLayout()
        Me.tpgImage.SuspendLayout()
        Me.grpOutput.SuspendLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackgroundImage = CType(resources.GetObject("pnlTitle.BackgroundImage"), System.Drawing.Image)
        Me.pnlTitle.Controls.Add(Me.lblInstructions)
        Me.pnlTitle.Controls.Add(Me.lblTitle1)
        Me.pnlTitle.Controls.Add(Me.pbxTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.WinFormResizer1.SetExtendedBackground(Me.pnlTitle, New FengariSystem.Windows.Forms.ExtendedBackgroundProperties(FengariSystem.Drawing.Drawing2D.DrawingQuality.HighQuality, FengariSystem.Windows.Forms.ImageLayoutStyles.Scale))
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(538, 158)
        Me.pnlTitle.TabIndex = 5
        '
        'lblInstructions
        '
        Me.lblInstructions.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstructions.Location = New System.Drawing.Point(190, 116)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(334, 33)
        Me.lblInstructions.TabIndex = 2
        Me.lblInstructions.Text = "Use the ""Control"" panel on the left to Add and Modify a control at run time."
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle1.ForeColor = System.Drawing.Color.White
        Me.lblTitle1.Location = New System.Drawing.Point(70, 59)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(120, 19)
        Me.lblTitle1.TabIndex = 1
        Me.lblTitle1.Text = "Sample Labs"
        '
        'pbxTitle
        '
        Me.pbxTitle.BackColor = System.Drawing.Color.Transparent
        Me.pbxTitle.Image = CType(resources.GetObject("pbxTitle.Image"), System.Drawing.Image)
        Me.pbxTitle.Location = New System.Drawing.Point(12, 12)
        Me.pbxTitle.Name = "pbxTitle"
        Me.pbxTitle.Size = New System.Drawing.Size(64, 64)
        Me.pbxTitle.TabIndex = 0
        Me.pbxTitle.TabStop = False
        '
        'iml
        '
        Me.iml.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.iml.ImageSize = New System.Drawing.Size(48, 48)
        Me.iml.ImageStream = CType(resources.GetObject("iml.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml.TransparentColor = System.Drawing.Color.Transparent
        '
        'grpControl
        '
        Me.grpControl.Controls.Add(Me.tab)
        Me.grpControl.Controls.Add(Me.btnRemoveControl)
        Me.grpControl.Controls.Add(Me.btnAddControl)
        Me.grpControl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpControl.Location = New System.Drawing.Point(12, 164)
        Me.grpControl.Name = "grpControl"
        Me.grpControl.Size = New System.Drawing.Size(201, 284)
        Me.grpControl.TabIndex = 6
        Me.grpControl.TabStop = False
        Me.grpControl.Text = "&Control"
        '
        'tab
        '
        Me.tab.Controls.Add(Me.tpgLayout)
        Me.tab.Controls.Add(Me.tpgImage)
        Me.tab.Location = New System.Drawing.Point(6, 77)
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.Size = New System.Drawing.Size(189, 201)
        Me.tab.TabIndex = 6
        '
        'tpgLayout
        '
        Me.tpgLayout.BackColor = System.Drawing.Color.White
        Me.tpgLayout.Controls.Add(Me.btnChangeFont)
        Me.tpgLayout.Controls.Add(Me.btnMove)
        Me.tpgLayout.Controls.Add(Me.btnChangeSize)
        Me.tpgLayout.Location = New System.Drawing.Point(4, 22)
        Me.tpgLayout.Name = "tpgLayout"
        Me.tpgLayout.Size = New System.Drawing.Size(181, 175)
        Me.tpgLayout.TabIndex = 0
        Me.tpgLayout.Text = "Layout"
        '
        'btnChangeFont
        '
        Me.btnChangeFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeFont.Location = New System.Drawing.Point(6, 64)
        Me.btnChangeFont.Name = "btnChangeFont"
        Me.btnChangeFont.Size = New System.Drawing.Size(166, 23)
        Me.btnChangeFont.TabIndex = 9
        Me.btnChangeFont.Text = "&Change Font"
        '
        'btnMove
        '
        Me.btnMove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMove.Location = New System.Drawing.Point(6, 35)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(166, 23)
        Me.btnMove.TabIndex = 8
        Me.btnMove.Text = "&Move"
        '
        'btnChangeSize
        '
        Me.btnChangeSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeSize.Location = New System.Drawing.Point(6, 6)
        Me.btnChangeSize.Name = "btnChangeSize"
        Me.btnChangeSize.Size = New System.Drawing.Size(166, 23)
        Me.btnChangeSize.TabIndex = 7
        Me.btnChangeSize.Text = "Change &Size"
        '
        'tpgImage
        '
        Me.tpgImage.BackColor = System.Drawing.Color.White
        Me.tpgImage.Controls.Add(Me.btnChangeForegroundImage)
        Me.tpgImage.Controls.Add(Me.btnChangeBackgroundImage)
        Me.tpgImage.Controls.Add(Me.lstLayoutStyle)
        Me.tpgImage.Controls.Add(Me.lblBackgroundImageLayoutStyle)
        Me.tpgImage.Location = New System.Drawing.Point(4, 22)
        Me.tpgImage.Name = "tpgImage"
        Me.tpgImage.Size = New System.Drawing.Size(181, 175)
        Me.tpgImage.TabIndex = 1
        Me.tpgImage.Text = "Image"
        Me.tpgImage.Visible = False
        '
        'btnChangeForegroundImage
        '
        Me.btnChangeForegroundImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeForegroundImage.Location = New System.Drawing.Point(6, 142)
        Me.btnChangeForegroundImage.Name = "btnChangeForegroundImage"
        Me.btnChangeForegroundImage.Size = New System.Drawing.Size(166, 23)
        Me.btnChangeForegroundImage.TabIndex = 13
        Me.btnChangeForegroundImage.Text = "&Change Foreground Image"
        '
        'btnChangeBackgroundImage
        '
        Me.btnChangeBackgroundImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeBackgroundImage.Location = New System.Drawing.Point(6, 113)
        Me.btnChangeBackgroundImage.Name = "btnChangeBackgroundImage"
        Me.btnChangeBackgroundImage.Size = New System.Drawing.Size(166, 23)
        Me.btnChangeBackgroundImage.TabIndex = 12
        Me.btnChangeBackgroundImage.Text = "&Change Background Image"
        '
        'lstLayoutStyle
        '
        Me.lstLayoutStyle.Items.AddRange(New Object() {"None", "Framework", "Scale", "Stretch", "Tile", "TileAndScale", "Center", "CenterAndScale", "MaintainAspectRatio", "Zoom"})
        Me.lstLayoutStyle.Location = New System.Drawing.Point(6, 25)
        Me.lstLayoutStyle.Name = "lstLayoutStyle"
        Me.lstLayoutStyle.Size = New System.Drawing.Size(166, 82)
        Me.lstLayoutStyle.TabIndex = 11
        '
        'lblBackgroundImageLayoutStyle
        '
        Me.lblBackgroundImageLayoutStyle.BackColor = System.Drawing.Color.White
        Me.lblBackgroundImageLayoutStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackgroundImageLayoutStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBackgroundImageLayoutStyle.Location = New System.Drawing.Point(6, 6)
        Me.lblBackgroundImageLayoutStyle.Name = "lblBackgroundImageLayoutStyle"
        Me.lblBackgroundImageLayoutStyle.Size = New System.Drawing.Size(167, 13)
        Me.lblBackgroundImageLayoutStyle.TabIndex = 10
        Me.lblBackgroundImageLayoutStyle.Text = "&Background Image Layout Style:"
        '
        'btnRemoveControl
        '
        Me.btnRemoveControl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveControl.Location = New System.Drawing.Point(16, 48)
        Me.btnRemoveControl.Name = "btnRemoveControl"
        Me.btnRemoveControl.Size = New System.Drawing.Size(166, 23)
        Me.btnRemoveControl.TabIndex = 5
        Me.btnRemoveControl.Text = "&Remove"
        '
        'btnAddControl
        '
        Me.btnAddControl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddControl.Location = New System.Drawing.Point(16, 19)
        Me.btnAddControl.Name = "btnAddControl"
        Me.btnAddControl.Size = New System.Drawing.Size(166, 23)
        Me.btnAddControl.TabIndex = 4
        Me.btnAddControl.Text = "&Add"
        '
        'grpOutput
        '
        Me.grpOutput.Controls.Add(Me.btnControl4)
        Me.grpOutput.Controls.Add(Me.btnControl3)
        Me.grpOutput.Controls.Add(Me.btnControl2)
        Me.grpOutput.Controls.Add(Me.btnControl1)
        Me.grpOutput.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpOutput.Location = New System.Drawing.Point(219, 164)
        Me.grpOutput.Name = "grpOutput"
        Me.grpOutput.Size = New System.Drawing.Size(305, 284)
        Me.grpOutput.TabIndex = 7
        Me.grpOutput.TabStop = False
        Me.grpOutput.Text = "&Output"
        '
        'btnControl4
        '
        Me.btnControl4.BackColor = System.Drawing.SystemColors.Control
        Me.btnControl4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControl4.Image = CType(resources.GetObject("btnControl4.Image"), System.Drawing.Image)
        Me.btnControl4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnControl4.Location = New System.Drawing.Point(153, 77)
        Me.btnControl4.Name = "btnControl4"
        Me.btnControl4.Size = New System.Drawing.Size(141, 54)
        Me.btnControl4.TabIndex = 18
        Me.btnControl4.Text = "&Control 4"
        Me.btnControl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnControl3
        '
        Me.btnControl3.BackColor = System.Drawing.SystemColors.Control
        Me.btnControl3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControl3.Image = CType(resources.GetObject("btnControl3.Image"), System.Drawing.Image)
        Me.btnControl3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnControl3.Location = New System.Drawing.Point(6, 77)
        Me.btnControl3.Name = "btnControl3"
        Me.btnControl3.Size = New System.Drawing.Size(141, 54)
        Me.btnControl3.TabIndex = 17
        Me.btnControl3.Text = "&Control 3"
        Me.btnControl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnControl2
        '
        Me.btnControl2.BackColor = System.Drawing.SystemColors.Control
        Me.btnControl2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControl2.Image = CType(resources.GetObject("btnControl2.Image"), System.Drawing.Image)
        Me.btnControl2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnControl2.Location = New System.Drawing.Point(153, 17)
        Me.btnControl2.Name = "btnControl2"
        Me.btnControl2.Size = New System.Drawing.Size(141, 54)
        Me.btnControl2.TabIndex = 16
        Me.btnControl2.Text = "&Control 2"
        Me.btnControl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnControl1
        '
        Me.btnControl1.BackColor = System.Drawing.SystemColors.Control
        Me.btnControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControl1.Image = CType(resources.GetObject("btnControl1.Image"), System.Drawing.Image)
        Me.btnControl1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnControl1.Location = New System.Drawing.Point(6, 17)
        Me.btnControl1.Name = "btnControl1"
        Me.btnControl1.Size = New System.Drawing.Size(141, 54)
        Me.btnControl1.TabIndex = 15
        Me.btnControl1.Text = "&Control 1"
        Me.btnControl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WinFormResizer1
        '
        Me.WinFormResizer1.Name = "WinFormResizer1"
        Me.WinFormResizer1.ReferenceDpi = 96
        Me.WinFormResizer1.ReferenceHeight = 768
        Me.WinFormResizer1.ReferenceWidth = 1024
        Me.WinFormResizer1.Target = Me
        '
        'WinFormResizerExampleForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(538, 459)
        Me.Controls.Add(Me.grpControl)
        Me.Controls.Add(Me.grpOutput)
        Me.Controls.Add(Me.pnlTitle)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WinFormResizerExampleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinFormResizer Example"
        Me.pnlTitle.ResumeLayout(False)
        Me.grpControl.ResumeLayout(False)
        Me.tab.ResumeLayout(False)
        Me.tpgLayout.ResumeLayout(False)
        Me.tpgImage.ResumeLayout(False)
        Me.grpOutput.ResumeLayout(False)
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
