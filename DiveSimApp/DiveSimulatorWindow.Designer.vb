Partial Class DiveSimulatorWindow
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Component designer requires the following declaration
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdUp As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDown As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLevel As System.Windows.Forms.PictureBox
    Friend WithEvents cmdStopPlay As System.Windows.Forms.PictureBox
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents lblMaxDepth As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNoDecoTime As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCurTime As System.Windows.Forms.Label
    Friend WithEvents cmdMore As System.Windows.Forms.PictureBox
    Friend WithEvents Label010 As System.Windows.Forms.Label
    Friend WithEvents Label020 As System.Windows.Forms.Label
    Friend WithEvents Label030 As System.Windows.Forms.Label
    Friend WithEvents lblTime1 As System.Windows.Forms.Label
    Friend WithEvents lblTime2 As System.Windows.Forms.Label
    Friend WithEvents lblTime3 As System.Windows.Forms.Label
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Altitude_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Conserv_level As System.Windows.Forms.ComboBox
    Friend WithEvents Deep_stop_En As System.Windows.Forms.CheckBox
    Friend WithEvents trackCursor As System.Windows.Forms.TrackBar
    Friend WithEvents btnSave As System.Windows.Forms.PictureBox
    Friend WithEvents btnChange As System.Windows.Forms.PictureBox
    Friend WithEvents PictureDivingInProcess As System.Windows.Forms.PictureBox
    Friend WithEvents pictureUnits As System.Windows.Forms.PictureBox
    Friend WithEvents pictureDepthFeetsUnits As System.Windows.Forms.PictureBox
    Friend WithEvents pictureWaterTempFeetUnits As System.Windows.Forms.PictureBox
    Friend WithEvents imagesBtnPause As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFactor As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblTimeToSurface As System.Windows.Forms.Label
    Friend WithEvents Max_depth_txt As System.Windows.Forms.TextBox
    Friend WithEvents PictureCeilDown As System.Windows.Forms.PictureBox
    Friend WithEvents PictureCeilUp As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCeiling As System.Windows.Forms.Label
    Friend WithEvents tmrPcSit As System.Windows.Forms.Timer
    Friend WithEvents LabelTMid As System.Windows.Forms.Label
    Friend WithEvents LabelTMax As System.Windows.Forms.Label
    Friend WithEvents itsDiveDepthGraph As DiveDepthGraph.DiveDepthGraph
    Friend WithEvents itsTissueSaturationGraph As TissuesSaturationGraph.TissueSaturationGraph
    Friend WithEvents tmrSlow As System.Windows.Forms.Timer
    Friend WithEvents itsUdiControl As DiveSimApp.UDIControl
    Friend WithEvents lblCurDepth As System.Windows.Forms.Label
    Friend WithEvents cmdUdiUp As System.Windows.Forms.PictureBox
    Friend WithEvents cmdUdiDown As System.Windows.Forms.PictureBox
    Friend WithEvents RunAsSimulator_cmd As System.Windows.Forms.CheckBox
    Public WithEvents sclEAN As System.Windows.Forms.NumericUpDown
    Friend WithEvents MaskComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MaskComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents MaskTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MaskTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MaskSaltDeepstopmage As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DiveSimulatorWindow))
        Me.cmdUp = New System.Windows.Forms.PictureBox
        Me.cmdDown = New System.Windows.Forms.PictureBox
        Me.cmdLevel = New System.Windows.Forms.PictureBox
        Me.cmdStopPlay = New System.Windows.Forms.PictureBox
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.lblMaxDepth = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblNoDecoTime = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCurTime = New System.Windows.Forms.Label
        Me.cmdMore = New System.Windows.Forms.PictureBox
        Me.Label010 = New System.Windows.Forms.Label
        Me.Label020 = New System.Windows.Forms.Label
        Me.Label030 = New System.Windows.Forms.Label
        Me.lblTime1 = New System.Windows.Forms.Label
        Me.lblTime2 = New System.Windows.Forms.Label
        Me.lblTime3 = New System.Windows.Forms.Label
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Altitude_Combo = New System.Windows.Forms.ComboBox
        Me.Max_depth_txt = New System.Windows.Forms.TextBox
        Me.Conserv_level = New System.Windows.Forms.ComboBox
        Me.Deep_stop_En = New System.Windows.Forms.CheckBox
        Me.sclEAN = New System.Windows.Forms.NumericUpDown
        Me.trackCursor = New System.Windows.Forms.TrackBar
        Me.btnSave = New System.Windows.Forms.PictureBox
        Me.btnChange = New System.Windows.Forms.PictureBox
        Me.PictureDivingInProcess = New System.Windows.Forms.PictureBox
        Me.pictureUnits = New System.Windows.Forms.PictureBox
        Me.pictureDepthFeetsUnits = New System.Windows.Forms.PictureBox
        Me.pictureWaterTempFeetUnits = New System.Windows.Forms.PictureBox
        Me.imagesBtnPause = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTimeToSurface = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblFactor = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureCeilDown = New System.Windows.Forms.PictureBox
        Me.PictureCeilUp = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCeiling = New System.Windows.Forms.Label
        Me.tmrPcSit = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTMid = New System.Windows.Forms.Label
        Me.LabelTMax = New System.Windows.Forms.Label
        Me.tmrSlow = New System.Windows.Forms.Timer(Me.components)
        Me.itsUdiControl = New DiveSimApp.UDIControl
        Me.lblCurDepth = New System.Windows.Forms.Label
        Me.cmdUdiUp = New System.Windows.Forms.PictureBox
        Me.cmdUdiDown = New System.Windows.Forms.PictureBox
        Me.itsDiveDepthGraph = New DiveDepthGraph.DiveDepthGraph
        Me.itsTissueSaturationGraph = New TissuesSaturationGraph.TissueSaturationGraph
        Me.RunAsSimulator_cmd = New System.Windows.Forms.CheckBox
        Me.MaskComboBox1 = New System.Windows.Forms.ComboBox
        Me.MaskComboBox2 = New System.Windows.Forms.ComboBox
        Me.MaskTextBox1 = New System.Windows.Forms.TextBox
        Me.MaskTextBox2 = New System.Windows.Forms.TextBox
        Me.MaskSaltDeepstopmage = New System.Windows.Forms.PictureBox
        CType(Me.sclEAN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackCursor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdUp
        '
        Me.cmdUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdUp.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.cmdUp.Location = New System.Drawing.Point(24, 390)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(23, 19)
        Me.cmdUp.TabIndex = 10
        Me.cmdUp.TabStop = False
        '
        'cmdDown
        '
        Me.cmdDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDown.Image = CType(resources.GetObject("cmdDown.Image"), System.Drawing.Image)
        Me.cmdDown.Location = New System.Drawing.Point(24, 436)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(20, 18)
        Me.cmdDown.TabIndex = 11
        Me.cmdDown.TabStop = False
        '
        'cmdLevel
        '
        Me.cmdLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdLevel.Image = CType(resources.GetObject("cmdLevel.Image"), System.Drawing.Image)
        Me.cmdLevel.Location = New System.Drawing.Point(44, 414)
        Me.cmdLevel.Name = "cmdLevel"
        Me.cmdLevel.Size = New System.Drawing.Size(18, 17)
        Me.cmdLevel.TabIndex = 12
        Me.cmdLevel.TabStop = False
        '
        'cmdStopPlay
        '
        Me.cmdStopPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStopPlay.Image = CType(resources.GetObject("cmdStopPlay.Image"), System.Drawing.Image)
        Me.cmdStopPlay.Location = New System.Drawing.Point(24, 413)
        Me.cmdStopPlay.Name = "cmdStopPlay"
        Me.cmdStopPlay.Size = New System.Drawing.Size(18, 20)
        Me.cmdStopPlay.TabIndex = 13
        Me.cmdStopPlay.TabStop = False
        '
        'tmrTime
        '
        Me.tmrTime.Interval = 50
        '
        'lblMaxDepth
        '
        Me.lblMaxDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxDepth.Location = New System.Drawing.Point(160, 408)
        Me.lblMaxDepth.Name = "lblMaxDepth"
        Me.lblMaxDepth.Size = New System.Drawing.Size(32, 14)
        Me.lblMaxDepth.TabIndex = 14
        Me.lblMaxDepth.Text = "Max"
        Me.lblMaxDepth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(112, 408)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "EAN:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(224, 456)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 14)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "SIT"
        '
        'lblNoDecoTime
        '
        Me.lblNoDecoTime.AutoSize = True
        Me.lblNoDecoTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoDecoTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoDecoTime.Location = New System.Drawing.Point(224, 432)
        Me.lblNoDecoTime.Name = "lblNoDecoTime"
        Me.lblNoDecoTime.Size = New System.Drawing.Size(56, 17)
        Me.lblNoDecoTime.TabIndex = 16
        Me.lblNoDecoTime.Text = "No Deco "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(112, 384)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Depth:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(802, 513)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(224, 372)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Net:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurTime
        '
        Me.lblCurTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCurTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurTime.Location = New System.Drawing.Point(272, 378)
        Me.lblCurTime.Name = "lblCurTime"
        Me.lblCurTime.Size = New System.Drawing.Size(48, 14)
        Me.lblCurTime.TabIndex = 14
        Me.lblCurTime.Text = "2"
        Me.lblCurTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdMore
        '
        Me.cmdMore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdMore.Image = CType(resources.GetObject("cmdMore.Image"), System.Drawing.Image)
        Me.cmdMore.Location = New System.Drawing.Point(56, 360)
        Me.cmdMore.Name = "cmdMore"
        Me.cmdMore.Size = New System.Drawing.Size(24, 21)
        Me.cmdMore.TabIndex = 17
        Me.cmdMore.TabStop = False
        Me.cmdMore.Visible = False
        '
        'Label010
        '
        Me.Label010.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.Label010.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label010.ForeColor = System.Drawing.Color.White
        Me.Label010.Location = New System.Drawing.Point(0, 156)
        Me.Label010.Name = "Label010"
        Me.Label010.Size = New System.Drawing.Size(22, 14)
        Me.Label010.TabIndex = 18
        Me.Label010.Text = "  7"
        Me.Label010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label020
        '
        Me.Label020.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Label020.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label020.ForeColor = System.Drawing.Color.White
        Me.Label020.Location = New System.Drawing.Point(0, 232)
        Me.Label020.Name = "Label020"
        Me.Label020.Size = New System.Drawing.Size(22, 14)
        Me.Label020.TabIndex = 19
        Me.Label020.Text = " 14"
        Me.Label020.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label030
        '
        Me.Label030.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Label030.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label030.ForeColor = System.Drawing.Color.White
        Me.Label030.Location = New System.Drawing.Point(0, 300)
        Me.Label030.Name = "Label030"
        Me.Label030.Size = New System.Drawing.Size(22, 14)
        Me.Label030.TabIndex = 19
        Me.Label030.Text = " 21"
        Me.Label030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTime1
        '
        Me.lblTime1.AutoSize = True
        Me.lblTime1.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lblTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime1.ForeColor = System.Drawing.Color.White
        Me.lblTime1.Location = New System.Drawing.Point(20, 311)
        Me.lblTime1.Name = "lblTime1"
        Me.lblTime1.Size = New System.Drawing.Size(9, 14)
        Me.lblTime1.TabIndex = 19
        Me.lblTime1.Text = "0"
        '
        'lblTime2
        '
        Me.lblTime2.AutoSize = True
        Me.lblTime2.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lblTime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime2.ForeColor = System.Drawing.Color.White
        Me.lblTime2.Location = New System.Drawing.Point(192, 311)
        Me.lblTime2.Name = "lblTime2"
        Me.lblTime2.Size = New System.Drawing.Size(14, 14)
        Me.lblTime2.TabIndex = 19
        Me.lblTime2.Text = "10"
        Me.lblTime2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTime3
        '
        Me.lblTime3.AutoSize = True
        Me.lblTime3.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.lblTime3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime3.ForeColor = System.Drawing.Color.White
        Me.lblTime3.Location = New System.Drawing.Point(364, 311)
        Me.lblTime3.Name = "lblTime3"
        Me.lblTime3.Size = New System.Drawing.Size(14, 14)
        Me.lblTime3.TabIndex = 19
        Me.lblTime3.Text = "20"
        Me.lblTime3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Check2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.Check2.Location = New System.Drawing.Point(434, 466)
        Me.Check2.Name = "Check2"
        Me.Check2.TabIndex = 20
        Me.Check2.Text = "Salt water"
        '
        'Altitude_Combo
        '
        Me.Altitude_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Altitude_Combo.Items.AddRange(New Object() {"0 - 700 [m]", "700 - 1500 [m]", "1500 - 2400 [m]", "2400 - 3700 [m]"})
        Me.Altitude_Combo.Location = New System.Drawing.Point(540, 405)
        Me.Altitude_Combo.Name = "Altitude_Combo"
        Me.Altitude_Combo.Size = New System.Drawing.Size(83, 21)
        Me.Altitude_Combo.TabIndex = 21
        '
        'Max_depth_txt
        '
        Me.Max_depth_txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Max_depth_txt.Location = New System.Drawing.Point(728, 409)
        Me.Max_depth_txt.Name = "Max_depth_txt"
        Me.Max_depth_txt.Size = New System.Drawing.Size(32, 13)
        Me.Max_depth_txt.TabIndex = 22
        Me.Max_depth_txt.Text = "24"
        '
        'Conserv_level
        '
        Me.Conserv_level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Conserv_level.Items.AddRange(New Object() {"Model 0", "Model 1", "Model 2", "Model 3", "Model 4"})
        Me.Conserv_level.Location = New System.Drawing.Point(540, 376)
        Me.Conserv_level.Name = "Conserv_level"
        Me.Conserv_level.Size = New System.Drawing.Size(83, 21)
        Me.Conserv_level.TabIndex = 21
        '
        'Deep_stop_En
        '
        Me.Deep_stop_En.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Deep_stop_En.Checked = True
        Me.Deep_stop_En.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Deep_stop_En.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Deep_stop_En.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Deep_stop_En.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.Deep_stop_En.Location = New System.Drawing.Point(536, 466)
        Me.Deep_stop_En.Name = "Deep_stop_En"
        Me.Deep_stop_En.Size = New System.Drawing.Size(128, 24)
        Me.Deep_stop_En.TabIndex = 20
        Me.Deep_stop_En.Text = "Deep stops enabled"
        '
        'sclEAN
        '
        Me.sclEAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sclEAN.Location = New System.Drawing.Point(720, 376)
        Me.sclEAN.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.sclEAN.Minimum = New Decimal(New Integer() {21, 0, 0, 0})
        Me.sclEAN.Name = "sclEAN"
        Me.sclEAN.Size = New System.Drawing.Size(48, 20)
        Me.sclEAN.TabIndex = 23
        Me.sclEAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sclEAN.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'trackCursor
        '
        Me.trackCursor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.trackCursor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.trackCursor.Location = New System.Drawing.Point(144, 56)
        Me.trackCursor.Name = "trackCursor"
        Me.trackCursor.Size = New System.Drawing.Size(216, 45)
        Me.trackCursor.TabIndex = 25
        Me.trackCursor.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackCursor.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(23, 30)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(44, 20)
        Me.btnSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnSave.TabIndex = 26
        Me.btnSave.TabStop = False
        Me.btnSave.Visible = False
        '
        'btnChange
        '
        Me.btnChange.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChange.Image = CType(resources.GetObject("btnChange.Image"), System.Drawing.Image)
        Me.btnChange.Location = New System.Drawing.Point(723, 30)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(54, 20)
        Me.btnChange.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnChange.TabIndex = 27
        Me.btnChange.TabStop = False
        '
        'PictureDivingInProcess
        '
        Me.PictureDivingInProcess.Image = CType(resources.GetObject("PictureDivingInProcess.Image"), System.Drawing.Image)
        Me.PictureDivingInProcess.Location = New System.Drawing.Point(0, 0)
        Me.PictureDivingInProcess.Name = "PictureDivingInProcess"
        Me.PictureDivingInProcess.Size = New System.Drawing.Size(186, 23)
        Me.PictureDivingInProcess.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureDivingInProcess.TabIndex = 30
        Me.PictureDivingInProcess.TabStop = False
        Me.PictureDivingInProcess.Visible = False
        '
        'pictureUnits
        '
        Me.pictureUnits.Image = CType(resources.GetObject("pictureUnits.Image"), System.Drawing.Image)
        Me.pictureUnits.Location = New System.Drawing.Point(680, 24)
        Me.pictureUnits.Name = "pictureUnits"
        Me.pictureUnits.Size = New System.Drawing.Size(40, 28)
        Me.pictureUnits.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureUnits.TabIndex = 31
        Me.pictureUnits.TabStop = False
        Me.pictureUnits.Visible = False
        '
        'pictureDepthFeetsUnits
        '
        Me.pictureDepthFeetsUnits.Image = CType(resources.GetObject("pictureDepthFeetsUnits.Image"), System.Drawing.Image)
        Me.pictureDepthFeetsUnits.Location = New System.Drawing.Point(1, 171)
        Me.pictureDepthFeetsUnits.Name = "pictureDepthFeetsUnits"
        Me.pictureDepthFeetsUnits.Size = New System.Drawing.Size(14, 20)
        Me.pictureDepthFeetsUnits.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureDepthFeetsUnits.TabIndex = 32
        Me.pictureDepthFeetsUnits.TabStop = False
        Me.pictureDepthFeetsUnits.Visible = False
        '
        'pictureWaterTempFeetUnits
        '
        Me.pictureWaterTempFeetUnits.Image = CType(resources.GetObject("pictureWaterTempFeetUnits.Image"), System.Drawing.Image)
        Me.pictureWaterTempFeetUnits.Location = New System.Drawing.Point(692, 409)
        Me.pictureWaterTempFeetUnits.Name = "pictureWaterTempFeetUnits"
        Me.pictureWaterTempFeetUnits.Size = New System.Drawing.Size(18, 12)
        Me.pictureWaterTempFeetUnits.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureWaterTempFeetUnits.TabIndex = 34
        Me.pictureWaterTempFeetUnits.TabStop = False
        Me.pictureWaterTempFeetUnits.Visible = False
        '
        'imagesBtnPause
        '
        Me.imagesBtnPause.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imagesBtnPause.ImageSize = New System.Drawing.Size(18, 20)
        Me.imagesBtnPause.ImageStream = CType(resources.GetObject("imagesBtnPause.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesBtnPause.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblTimeToSurface
        '
        Me.lblTimeToSurface.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTimeToSurface.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeToSurface.ForeColor = System.Drawing.Color.Black
        Me.lblTimeToSurface.Location = New System.Drawing.Point(272, 408)
        Me.lblTimeToSurface.Name = "lblTimeToSurface"
        Me.lblTimeToSurface.Size = New System.Drawing.Size(56, 14)
        Me.lblTimeToSurface.TabIndex = 35
        Me.lblTimeToSurface.Text = "User1"
        Me.lblTimeToSurface.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(224, 400)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Buddy:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFactor
        '
        Me.lblFactor.AutoSize = True
        Me.lblFactor.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblFactor.ForeColor = System.Drawing.Color.White
        Me.lblFactor.Location = New System.Drawing.Point(40, 464)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(10, 16)
        Me.lblFactor.TabIndex = 39
        Me.lblFactor.Text = "0"
        Me.lblFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip.SetToolTip(Me.lblFactor, "lblFactor")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(360, 424)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 16)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "0"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureCeilDown
        '
        Me.PictureCeilDown.Image = CType(resources.GetObject("PictureCeilDown.Image"), System.Drawing.Image)
        Me.PictureCeilDown.Location = New System.Drawing.Point(192, 440)
        Me.PictureCeilDown.Name = "PictureCeilDown"
        Me.PictureCeilDown.Size = New System.Drawing.Size(7, 11)
        Me.PictureCeilDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureCeilDown.TabIndex = 40
        Me.PictureCeilDown.TabStop = False
        Me.PictureCeilDown.Visible = False
        '
        'PictureCeilUp
        '
        Me.PictureCeilUp.Image = CType(resources.GetObject("PictureCeilUp.Image"), System.Drawing.Image)
        Me.PictureCeilUp.Location = New System.Drawing.Point(192, 456)
        Me.PictureCeilUp.Name = "PictureCeilUp"
        Me.PictureCeilUp.Size = New System.Drawing.Size(7, 11)
        Me.PictureCeilUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureCeilUp.TabIndex = 40
        Me.PictureCeilUp.TabStop = False
        Me.PictureCeilUp.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(112, 432)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 16)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "PO2 Depth:"
        '
        'lblCeiling
        '
        Me.lblCeiling.AutoSize = True
        Me.lblCeiling.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCeiling.Location = New System.Drawing.Point(128, 456)
        Me.lblCeiling.Name = "lblCeiling"
        Me.lblCeiling.Size = New System.Drawing.Size(42, 16)
        Me.lblCeiling.TabIndex = 41
        Me.lblCeiling.Text = "Ceiling:"
        '
        'tmrPcSit
        '
        Me.tmrPcSit.Interval = 1000
        '
        'LabelTMid
        '
        Me.LabelTMid.AutoSize = True
        Me.LabelTMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.LabelTMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTMid.ForeColor = System.Drawing.Color.White
        Me.LabelTMid.Location = New System.Drawing.Point(410, 192)
        Me.LabelTMid.Name = "LabelTMid"
        Me.LabelTMid.Size = New System.Drawing.Size(14, 14)
        Me.LabelTMid.TabIndex = 43
        Me.LabelTMid.Text = "50"
        Me.LabelTMid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTMax
        '
        Me.LabelTMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(113, Byte), Integer))
        Me.LabelTMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTMax.ForeColor = System.Drawing.Color.White
        Me.LabelTMax.Location = New System.Drawing.Point(404, 88)
        Me.LabelTMax.Name = "LabelTMax"
        Me.LabelTMax.Size = New System.Drawing.Size(22, 14)
        Me.LabelTMax.TabIndex = 44
        Me.LabelTMax.Text = "100"
        Me.LabelTMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'itsUdiControl
        '
        Me.itsUdiControl.Location = New System.Drawing.Point(80, 358)
        Me.itsUdiControl.Name = "itsUdiControl"
        Me.itsUdiControl.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl.TabIndex = 45
        '
        'lblCurDepth
        '
        Me.lblCurDepth.AutoSize = True
        Me.lblCurDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCurDepth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurDepth.Location = New System.Drawing.Point(160, 384)
        Me.lblCurDepth.Name = "lblCurDepth"
        Me.lblCurDepth.Size = New System.Drawing.Size(43, 17)
        Me.lblCurDepth.TabIndex = 15
        Me.lblCurDepth.Text = "Depth:"
        Me.lblCurDepth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdUdiUp
        '
        Me.cmdUdiUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdUdiUp.Image = CType(resources.GetObject("cmdUdiUp.Image"), System.Drawing.Image)
        Me.cmdUdiUp.Location = New System.Drawing.Point(144, 344)
        Me.cmdUdiUp.Name = "cmdUdiUp"
        Me.cmdUdiUp.Size = New System.Drawing.Size(56, 15)
        Me.cmdUdiUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdUdiUp.TabIndex = 46
        Me.cmdUdiUp.TabStop = False
        '
        'cmdUdiDown
        '
        Me.cmdUdiDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdUdiDown.Image = CType(resources.GetObject("cmdUdiDown.Image"), System.Drawing.Image)
        Me.cmdUdiDown.Location = New System.Drawing.Point(208, 344)
        Me.cmdUdiDown.Name = "cmdUdiDown"
        Me.cmdUdiDown.Size = New System.Drawing.Size(55, 15)
        Me.cmdUdiDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdUdiDown.TabIndex = 46
        Me.cmdUdiDown.TabStop = False
        '
        'itsDiveDepthGraph
        '
        Me.itsDiveDepthGraph.BackColor = System.Drawing.SystemColors.Control
        Me.itsDiveDepthGraph.FixedPoints = 20
        Me.itsDiveDepthGraph.Location = New System.Drawing.Point(24, 78)
        Me.itsDiveDepthGraph.MaxValue = 0
        Me.itsDiveDepthGraph.MinValue = -21
        Me.itsDiveDepthGraph.Name = "itsDiveDepthGraph"
        Me.itsDiveDepthGraph.Size = New System.Drawing.Size(349, 232)
        Me.itsDiveDepthGraph.TabIndex = 37
        '
        'itsTissueSaturationGraph
        '
        Me.itsTissueSaturationGraph.BackColor = System.Drawing.SystemColors.Control
        Me.itsTissueSaturationGraph.Location = New System.Drawing.Point(427, 78)
        Me.itsTissueSaturationGraph.Name = "itsTissueSaturationGraph"
        Me.itsTissueSaturationGraph.Size = New System.Drawing.Size(349, 232)
        Me.itsTissueSaturationGraph.TabIndex = 38
        '
        'RunAsSimulator_cmd
        '
        Me.RunAsSimulator_cmd.Checked = True
        Me.RunAsSimulator_cmd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RunAsSimulator_cmd.Location = New System.Drawing.Point(88, 32)
        Me.RunAsSimulator_cmd.Name = "RunAsSimulator_cmd"
        Me.RunAsSimulator_cmd.Size = New System.Drawing.Size(96, 16)
        Me.RunAsSimulator_cmd.TabIndex = 47
        Me.RunAsSimulator_cmd.Text = "Run As Simulator"
        Me.RunAsSimulator_cmd.Visible = False
        '
        'MaskComboBox1
        '
        Me.MaskComboBox1.Location = New System.Drawing.Point(540, 376)
        Me.MaskComboBox1.Name = "MaskComboBox1"
        Me.MaskComboBox1.Size = New System.Drawing.Size(82, 21)
        Me.MaskComboBox1.TabIndex = 48
        Me.MaskComboBox1.Visible = False
        '
        'MaskComboBox2
        '
        Me.MaskComboBox2.Location = New System.Drawing.Point(540, 405)
        Me.MaskComboBox2.Name = "MaskComboBox2"
        Me.MaskComboBox2.Size = New System.Drawing.Size(84, 21)
        Me.MaskComboBox2.TabIndex = 49
        Me.MaskComboBox2.Visible = False
        '
        'MaskTextBox1
        '
        Me.MaskTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.MaskTextBox1.Location = New System.Drawing.Point(714, 376)
        Me.MaskTextBox1.Name = "MaskTextBox1"
        Me.MaskTextBox1.Size = New System.Drawing.Size(56, 21)
        Me.MaskTextBox1.TabIndex = 50
        Me.MaskTextBox1.Text = ""
        Me.MaskTextBox1.Visible = False
        '
        'MaskTextBox2
        '
        Me.MaskTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.MaskTextBox2.Location = New System.Drawing.Point(720, 405)
        Me.MaskTextBox2.Name = "MaskTextBox2"
        Me.MaskTextBox2.Size = New System.Drawing.Size(48, 21)
        Me.MaskTextBox2.TabIndex = 51
        Me.MaskTextBox2.Text = ""
        Me.MaskTextBox2.Visible = False
        '
        'MaskSaltDeepstopmage
        '
        Me.MaskSaltDeepstopmage.Image = CType(resources.GetObject("MaskSaltDeepstopmage.Image"), System.Drawing.Image)
        Me.MaskSaltDeepstopmage.Location = New System.Drawing.Point(432, 472)
        Me.MaskSaltDeepstopmage.Name = "MaskSaltDeepstopmage"
        Me.MaskSaltDeepstopmage.Size = New System.Drawing.Size(232, 16)
        Me.MaskSaltDeepstopmage.TabIndex = 52
        Me.MaskSaltDeepstopmage.TabStop = False
        Me.MaskSaltDeepstopmage.Visible = False
        '
        'DiveSimulatorWindow
        '
        Me.Controls.Add(Me.MaskSaltDeepstopmage)
        Me.Controls.Add(Me.MaskTextBox2)
        Me.Controls.Add(Me.MaskTextBox1)
        Me.Controls.Add(Me.MaskComboBox2)
        Me.Controls.Add(Me.MaskComboBox1)
        Me.Controls.Add(Me.RunAsSimulator_cmd)
        Me.Controls.Add(Me.itsTissueSaturationGraph)
        Me.Controls.Add(Me.itsDiveDepthGraph)
        Me.Controls.Add(Me.cmdUdiDown)
        Me.Controls.Add(Me.itsUdiControl)
        Me.Controls.Add(Me.cmdUdiUp)
        Me.Controls.Add(Me.LabelTMax)
        Me.Controls.Add(Me.LabelTMid)
        Me.Controls.Add(Me.lblCeiling)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureCeilUp)
        Me.Controls.Add(Me.PictureCeilDown)
        Me.Controls.Add(Me.lblFactor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTimeToSurface)
        Me.Controls.Add(Me.pictureWaterTempFeetUnits)
        Me.Controls.Add(Me.pictureDepthFeetsUnits)
        Me.Controls.Add(Me.pictureUnits)
        Me.Controls.Add(Me.PictureDivingInProcess)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.trackCursor)
        Me.Controls.Add(Me.sclEAN)
        Me.Controls.Add(Me.Deep_stop_En)
        Me.Controls.Add(Me.Conserv_level)
        Me.Controls.Add(Me.Max_depth_txt)
        Me.Controls.Add(Me.Altitude_Combo)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.lblTime3)
        Me.Controls.Add(Me.lblTime2)
        Me.Controls.Add(Me.lblTime1)
        Me.Controls.Add(Me.Label030)
        Me.Controls.Add(Me.Label020)
        Me.Controls.Add(Me.Label010)
        Me.Controls.Add(Me.cmdMore)
        Me.Controls.Add(Me.lblCurTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNoDecoTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblMaxDepth)
        Me.Controls.Add(Me.cmdStopPlay)
        Me.Controls.Add(Me.cmdLevel)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCurDepth)
        Me.Name = "DiveSimulatorWindow"
        Me.Size = New System.Drawing.Size(802, 513)
        CType(Me.sclEAN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackCursor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
