<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class itsDiveSimMainWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(itsDiveSimMainWindow))
        Me.pictureMainPanel = New System.Windows.Forms.PictureBox()
        Me.btnUpdateYourUDI = New System.Windows.Forms.PictureBox()
        Me.btnManageUDI = New System.Windows.Forms.PictureBox()
        Me.btnDatabase = New System.Windows.Forms.PictureBox()
        Me.btnPCSimulator = New System.Windows.Forms.PictureBox()
        Me.btnUDISimulator = New System.Windows.Forms.PictureBox()
        Me.imagesUpdateUDIBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.imagesManageUDIBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.imagesDatabaseBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.imagesPCSimBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.imagesUDISimBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.timeCheckUDIConnection = New System.Windows.Forms.Timer(Me.components)
        Me.pictureUDIConnectionStatus = New System.Windows.Forms.PictureBox()
        Me.imagesUDIConnectionStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.timerResetConnection = New System.Windows.Forms.Timer(Me.components)
        Me.btnAbout = New System.Windows.Forms.PictureBox()
        Me.lblUdiSn = New System.Windows.Forms.Label()
        Me.itsDiveSimulatorWindow = New DiveSimApp.DiveSimulatorWindow()
        Me.itsUpdateYourUDIWindow = New DiveSimApp.UpdateYourUDIWindow()
        Me.itsManageUDILogWindow = New DiveSimApp.ManageUDILogWindow()
        Me.itsDatabaseWindow = New DiveSimApp.DatabaseWindow()
        CType(Me.pictureMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUpdateYourUDI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnManageUDI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPCSimulator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUDISimulator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureUDIConnectionStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureMainPanel
        '
        Me.pictureMainPanel.Image = CType(resources.GetObject("pictureMainPanel.Image"), System.Drawing.Image)
        Me.pictureMainPanel.Location = New System.Drawing.Point(0, 0)
        Me.pictureMainPanel.Name = "pictureMainPanel"
        Me.pictureMainPanel.Size = New System.Drawing.Size(808, 88)
        Me.pictureMainPanel.TabIndex = 0
        Me.pictureMainPanel.TabStop = False
        '
        'btnUpdateYourUDI
        '
        Me.btnUpdateYourUDI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateYourUDI.Image = CType(resources.GetObject("btnUpdateYourUDI.Image"), System.Drawing.Image)
        Me.btnUpdateYourUDI.Location = New System.Drawing.Point(112, 45)
        Me.btnUpdateYourUDI.Name = "btnUpdateYourUDI"
        Me.btnUpdateYourUDI.Size = New System.Drawing.Size(127, 38)
        Me.btnUpdateYourUDI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnUpdateYourUDI.TabIndex = 3
        Me.btnUpdateYourUDI.TabStop = False
        '
        'btnManageUDI
        '
        Me.btnManageUDI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnManageUDI.Image = CType(resources.GetObject("btnManageUDI.Image"), System.Drawing.Image)
        Me.btnManageUDI.Location = New System.Drawing.Point(240, 45)
        Me.btnManageUDI.Name = "btnManageUDI"
        Me.btnManageUDI.Size = New System.Drawing.Size(124, 38)
        Me.btnManageUDI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnManageUDI.TabIndex = 6
        Me.btnManageUDI.TabStop = False
        '
        'btnDatabase
        '
        Me.btnDatabase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatabase.Image = CType(resources.GetObject("btnDatabase.Image"), System.Drawing.Image)
        Me.btnDatabase.Location = New System.Drawing.Point(360, 45)
        Me.btnDatabase.Name = "btnDatabase"
        Me.btnDatabase.Size = New System.Drawing.Size(80, 38)
        Me.btnDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDatabase.TabIndex = 14
        Me.btnDatabase.TabStop = False
        '
        'btnPCSimulator
        '
        Me.btnPCSimulator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPCSimulator.Image = CType(resources.GetObject("btnPCSimulator.Image"), System.Drawing.Image)
        Me.btnPCSimulator.Location = New System.Drawing.Point(440, 45)
        Me.btnPCSimulator.Name = "btnPCSimulator"
        Me.btnPCSimulator.Size = New System.Drawing.Size(101, 38)
        Me.btnPCSimulator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPCSimulator.TabIndex = 15
        Me.btnPCSimulator.TabStop = False
        '
        'btnUDISimulator
        '
        Me.btnUDISimulator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUDISimulator.Image = CType(resources.GetObject("btnUDISimulator.Image"), System.Drawing.Image)
        Me.btnUDISimulator.Location = New System.Drawing.Point(540, 45)
        Me.btnUDISimulator.Name = "btnUDISimulator"
        Me.btnUDISimulator.Size = New System.Drawing.Size(109, 38)
        Me.btnUDISimulator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnUDISimulator.TabIndex = 16
        Me.btnUDISimulator.TabStop = False
        '
        'imagesUpdateUDIBtn
        '
        Me.imagesUpdateUDIBtn.ImageStream = CType(resources.GetObject("imagesUpdateUDIBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesUpdateUDIBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesUpdateUDIBtn.Images.SetKeyName(0, "")
        Me.imagesUpdateUDIBtn.Images.SetKeyName(1, "")
        Me.imagesUpdateUDIBtn.Images.SetKeyName(2, "")
        '
        'imagesManageUDIBtn
        '
        Me.imagesManageUDIBtn.ImageStream = CType(resources.GetObject("imagesManageUDIBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesManageUDIBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesManageUDIBtn.Images.SetKeyName(0, "")
        Me.imagesManageUDIBtn.Images.SetKeyName(1, "")
        Me.imagesManageUDIBtn.Images.SetKeyName(2, "")
        '
        'imagesDatabaseBtn
        '
        Me.imagesDatabaseBtn.ImageStream = CType(resources.GetObject("imagesDatabaseBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesDatabaseBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesDatabaseBtn.Images.SetKeyName(0, "")
        Me.imagesDatabaseBtn.Images.SetKeyName(1, "")
        Me.imagesDatabaseBtn.Images.SetKeyName(2, "")
        '
        'imagesPCSimBtn
        '
        Me.imagesPCSimBtn.ImageStream = CType(resources.GetObject("imagesPCSimBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesPCSimBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesPCSimBtn.Images.SetKeyName(0, "")
        Me.imagesPCSimBtn.Images.SetKeyName(1, "")
        Me.imagesPCSimBtn.Images.SetKeyName(2, "")
        '
        'imagesUDISimBtn
        '
        Me.imagesUDISimBtn.ImageStream = CType(resources.GetObject("imagesUDISimBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesUDISimBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesUDISimBtn.Images.SetKeyName(0, "")
        Me.imagesUDISimBtn.Images.SetKeyName(1, "")
        Me.imagesUDISimBtn.Images.SetKeyName(2, "")
        Me.imagesUDISimBtn.Images.SetKeyName(3, "")
        '
        'timeCheckUDIConnection
        '
        Me.timeCheckUDIConnection.Enabled = True
        Me.timeCheckUDIConnection.Interval = 3000
        '
        'pictureUDIConnectionStatus
        '
        Me.pictureUDIConnectionStatus.Image = CType(resources.GetObject("pictureUDIConnectionStatus.Image"), System.Drawing.Image)
        Me.pictureUDIConnectionStatus.Location = New System.Drawing.Point(648, 89)
        Me.pictureUDIConnectionStatus.Name = "pictureUDIConnectionStatus"
        Me.pictureUDIConnectionStatus.Size = New System.Drawing.Size(149, 16)
        Me.pictureUDIConnectionStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureUDIConnectionStatus.TabIndex = 18
        Me.pictureUDIConnectionStatus.TabStop = False
        '
        'imagesUDIConnectionStatus
        '
        Me.imagesUDIConnectionStatus.ImageStream = CType(resources.GetObject("imagesUDIConnectionStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesUDIConnectionStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imagesUDIConnectionStatus.Images.SetKeyName(0, "")
        Me.imagesUDIConnectionStatus.Images.SetKeyName(1, "")
        '
        'timerResetConnection
        '
        Me.timerResetConnection.Enabled = True
        Me.timerResetConnection.Interval = 20000
        '
        'btnAbout
        '
        Me.btnAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAbout.Image = CType(resources.GetObject("btnAbout.Image"), System.Drawing.Image)
        Me.btnAbout.Location = New System.Drawing.Point(696, 24)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(94, 15)
        Me.btnAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnAbout.TabIndex = 19
        Me.btnAbout.TabStop = False
        '
        'lblUdiSn
        '
        Me.lblUdiSn.AutoSize = True
        Me.lblUdiSn.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.lblUdiSn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUdiSn.ForeColor = System.Drawing.Color.Green
        Me.lblUdiSn.Location = New System.Drawing.Point(568, 92)
        Me.lblUdiSn.Name = "lblUdiSn"
        Me.lblUdiSn.Size = New System.Drawing.Size(53, 13)
        Me.lblUdiSn.TabIndex = 22
        Me.lblUdiSn.Text = "lblUdiSn"
        Me.lblUdiSn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUdiSn.Visible = False
        '
        'itsDiveSimulatorWindow
        '
        Me.itsDiveSimulatorWindow.Location = New System.Drawing.Point(0, 88)
        Me.itsDiveSimulatorWindow.Name = "itsDiveSimulatorWindow"
        Me.itsDiveSimulatorWindow.Size = New System.Drawing.Size(802, 513)
        Me.itsDiveSimulatorWindow.TabIndex = 20
        '
        'itsUpdateYourUDIWindow
        '
        Me.itsUpdateYourUDIWindow.Location = New System.Drawing.Point(352, 448)
        Me.itsUpdateYourUDIWindow.Name = "itsUpdateYourUDIWindow"
        Me.itsUpdateYourUDIWindow.Size = New System.Drawing.Size(802, 513)
        Me.itsUpdateYourUDIWindow.TabIndex = 11
        Me.itsUpdateYourUDIWindow.Visible = False
        '
        'itsManageUDILogWindow
        '
        Me.itsManageUDILogWindow.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.itsManageUDILogWindow.Location = New System.Drawing.Point(184, 224)
        Me.itsManageUDILogWindow.Name = "itsManageUDILogWindow"
        Me.itsManageUDILogWindow.Size = New System.Drawing.Size(802, 513)
        Me.itsManageUDILogWindow.TabIndex = 12
        Me.itsManageUDILogWindow.Visible = False
        '
        'itsDatabaseWindow
        '
        Me.itsDatabaseWindow.Location = New System.Drawing.Point(264, 248)
        Me.itsDatabaseWindow.Name = "itsDatabaseWindow"
        Me.itsDatabaseWindow.Size = New System.Drawing.Size(802, 513)
        Me.itsDatabaseWindow.TabIndex = 13
        Me.itsDatabaseWindow.Visible = False
        '
        'itsDiveSimMainWindow
        '
        Me.ClientSize = New System.Drawing.Size(795, 599)
        Me.Controls.Add(Me.lblUdiSn)
        Me.Controls.Add(Me.pictureUDIConnectionStatus)
        Me.Controls.Add(Me.itsDiveSimulatorWindow)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnUDISimulator)
        Me.Controls.Add(Me.btnPCSimulator)
        Me.Controls.Add(Me.btnDatabase)
        Me.Controls.Add(Me.itsUpdateYourUDIWindow)
        Me.Controls.Add(Me.btnManageUDI)
        Me.Controls.Add(Me.btnUpdateYourUDI)
        Me.Controls.Add(Me.itsManageUDILogWindow)
        Me.Controls.Add(Me.itsDatabaseWindow)
        Me.Controls.Add(Me.pictureMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "itsDiveSimMainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DiveSim"
        CType(Me.pictureMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUpdateYourUDI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnManageUDI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPCSimulator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUDISimulator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureUDIConnectionStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pictureMainPanel As System.Windows.Forms.PictureBox
    Friend WithEvents btnUpdateYourUDI As System.Windows.Forms.PictureBox
    Friend WithEvents btnManageUDI As System.Windows.Forms.PictureBox
    Friend WithEvents itsUpdateYourUDIWindow As DiveSimApp.UpdateYourUDIWindow
    Friend WithEvents itsManageUDILogWindow As DiveSimApp.ManageUDILogWindow
    Friend WithEvents itsDatabaseWindow As DiveSimApp.DatabaseWindow
    Friend WithEvents btnDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents btnPCSimulator As System.Windows.Forms.PictureBox
    Friend WithEvents btnUDISimulator As System.Windows.Forms.PictureBox
    Friend WithEvents imagesUpdateUDIBtn As System.Windows.Forms.ImageList
    Friend WithEvents imagesManageUDIBtn As System.Windows.Forms.ImageList
    Friend WithEvents imagesDatabaseBtn As System.Windows.Forms.ImageList
    Friend WithEvents imagesPCSimBtn As System.Windows.Forms.ImageList
    Friend WithEvents imagesUDISimBtn As System.Windows.Forms.ImageList
    Friend WithEvents timeCheckUDIConnection As System.Windows.Forms.Timer
    Friend WithEvents pictureUDIConnectionStatus As System.Windows.Forms.PictureBox
    Friend WithEvents imagesUDIConnectionStatus As System.Windows.Forms.ImageList
    Friend WithEvents timerResetConnection As System.Windows.Forms.Timer
    Friend WithEvents btnAbout As System.Windows.Forms.PictureBox
    Friend WithEvents itsDiveSimulatorWindow As DiveSimApp.DiveSimulatorWindow
    Friend WithEvents lblUdiSn As System.Windows.Forms.Label
End Class
