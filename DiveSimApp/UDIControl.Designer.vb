Option Strict Off
Option Explicit On 
Partial Class UDIControl
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl))
        Me.itsUdiControl_NotDive = New DiveSimApp.UDIControl_NotDive
        Me.itsUdiControl_StartDive = New DiveSimApp.UDIControl_StartDive
        Me.itsUdiControl_DecoDive = New DiveSimApp.UDIControl_DecoDive
        Me.DiveSpeed = New System.Windows.Forms.PictureBox
        Me.PictureCeilUp = New System.Windows.Forms.PictureBox
        Me.PictureCeilDown = New System.Windows.Forms.PictureBox
        Me.itsUdiControl_SafetyStop = New DiveSimApp.UDIControl_Safetime
        Me.itsUdiControl_DeepStop = New DiveSimApp.UDIControl_Stoptime
        Me.pictureDecoViolation = New System.Windows.Forms.PictureBox
        Me.pictureUDISimulation = New System.Windows.Forms.PictureBox
        Me.picturePPO2Violation = New System.Windows.Forms.PictureBox
        Me.pictureGaugeMode = New System.Windows.Forms.PictureBox
        Me.pictureCns80 = New System.Windows.Forms.PictureBox
        Me.MaskSurfac4Gage = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'itsUdiControl_NotDive
        '
        Me.itsUdiControl_NotDive.Location = New System.Drawing.Point(8, 8)
        Me.itsUdiControl_NotDive.Name = "itsUdiControl_NotDive"
        Me.itsUdiControl_NotDive.NDL = Nothing
        Me.itsUdiControl_NotDive.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl_NotDive.TabIndex = 0
        '
        'itsUdiControl_StartDive
        '
        Me.itsUdiControl_StartDive.Location = New System.Drawing.Point(56, 32)
        Me.itsUdiControl_StartDive.Name = "itsUdiControl_StartDive"
        Me.itsUdiControl_StartDive.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl_StartDive.TabIndex = 1
        '
        'itsUdiControl_DecoDive
        '
        Me.itsUdiControl_DecoDive.Location = New System.Drawing.Point(88, 56)
        Me.itsUdiControl_DecoDive.Name = "itsUdiControl_DecoDive"
        Me.itsUdiControl_DecoDive.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl_DecoDive.TabIndex = 2
        '
        'DiveSpeed
        '
        Me.DiveSpeed.Image = CType(resources.GetObject("DiveSpeed.Image"), System.Drawing.Image)
        Me.DiveSpeed.Location = New System.Drawing.Point(240, 32)
        Me.DiveSpeed.Name = "DiveSpeed"
        Me.DiveSpeed.Size = New System.Drawing.Size(9, 88)
        Me.DiveSpeed.TabIndex = 3
        Me.DiveSpeed.TabStop = False
        '
        'PictureCeilUp
        '
        Me.PictureCeilUp.Image = CType(resources.GetObject("PictureCeilUp.Image"), System.Drawing.Image)
        Me.PictureCeilUp.Location = New System.Drawing.Point(104, 100)
        Me.PictureCeilUp.Name = "PictureCeilUp"
        Me.PictureCeilUp.Size = New System.Drawing.Size(18, 17)
        Me.PictureCeilUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureCeilUp.TabIndex = 44
        Me.PictureCeilUp.TabStop = False
        Me.PictureCeilUp.Visible = False
        '
        'PictureCeilDown
        '
        Me.PictureCeilDown.Image = CType(resources.GetObject("PictureCeilDown.Image"), System.Drawing.Image)
        Me.PictureCeilDown.Location = New System.Drawing.Point(104, 82)
        Me.PictureCeilDown.Name = "PictureCeilDown"
        Me.PictureCeilDown.Size = New System.Drawing.Size(18, 17)
        Me.PictureCeilDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureCeilDown.TabIndex = 43
        Me.PictureCeilDown.TabStop = False
        Me.PictureCeilDown.Visible = False
        '
        'itsUdiControl_SafetyStop
        '
        Me.itsUdiControl_SafetyStop.Location = New System.Drawing.Point(160, 88)
        Me.itsUdiControl_SafetyStop.Name = "itsUdiControl_SafetyStop"
        Me.itsUdiControl_SafetyStop.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl_SafetyStop.TabIndex = 45
        '
        'itsUdiControl_DeepStop
        '
        Me.itsUdiControl_DeepStop.Location = New System.Drawing.Point(192, 104)
        Me.itsUdiControl_DeepStop.Name = "itsUdiControl_DeepStop"
        Me.itsUdiControl_DeepStop.Size = New System.Drawing.Size(256, 123)
        Me.itsUdiControl_DeepStop.TabIndex = 46
        '
        'pictureDecoViolation
        '
        Me.pictureDecoViolation.Image = CType(resources.GetObject("pictureDecoViolation.Image"), System.Drawing.Image)
        Me.pictureDecoViolation.Location = New System.Drawing.Point(8, 72)
        Me.pictureDecoViolation.Name = "pictureDecoViolation"
        Me.pictureDecoViolation.Size = New System.Drawing.Size(240, 48)
        Me.pictureDecoViolation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureDecoViolation.TabIndex = 47
        Me.pictureDecoViolation.TabStop = False
        Me.pictureDecoViolation.Visible = False
        '
        'pictureUDISimulation
        '
        Me.pictureUDISimulation.Location = New System.Drawing.Point(0, 0)
        Me.pictureUDISimulation.Name = "pictureUDISimulation"
        Me.pictureUDISimulation.TabIndex = 0
        Me.pictureUDISimulation.TabStop = False
        '
        'picturePPO2Violation
        '
        Me.picturePPO2Violation.Image = CType(resources.GetObject("picturePPO2Violation.Image"), System.Drawing.Image)
        Me.picturePPO2Violation.Location = New System.Drawing.Point(8, 72)
        Me.picturePPO2Violation.Name = "picturePPO2Violation"
        Me.picturePPO2Violation.Size = New System.Drawing.Size(240, 48)
        Me.picturePPO2Violation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picturePPO2Violation.TabIndex = 48
        Me.picturePPO2Violation.TabStop = False
        Me.picturePPO2Violation.Visible = False
        '
        'pictureGaugeMode
        '
        Me.pictureGaugeMode.Image = CType(resources.GetObject("pictureGaugeMode.Image"), System.Drawing.Image)
        Me.pictureGaugeMode.Location = New System.Drawing.Point(136, 80)
        Me.pictureGaugeMode.Name = "pictureGaugeMode"
        Me.pictureGaugeMode.Size = New System.Drawing.Size(88, 40)
        Me.pictureGaugeMode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureGaugeMode.TabIndex = 48
        Me.pictureGaugeMode.TabStop = False
        Me.pictureGaugeMode.Visible = False
        '
        'pictureCns80
        '
        Me.pictureCns80.Image = CType(resources.GetObject("pictureCns80.Image"), System.Drawing.Image)
        Me.pictureCns80.Location = New System.Drawing.Point(48, 88)
        Me.pictureCns80.Name = "pictureCns80"
        Me.pictureCns80.Size = New System.Drawing.Size(23, 24)
        Me.pictureCns80.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureCns80.TabIndex = 49
        Me.pictureCns80.TabStop = False
        Me.pictureCns80.Visible = False
        '
        'MaskSurfac4Gage
        '
        Me.MaskSurfac4Gage.Image = CType(resources.GetObject("MaskSurfac4Gage.Image"), System.Drawing.Image)
        Me.MaskSurfac4Gage.Location = New System.Drawing.Point(136, 42)
        Me.MaskSurfac4Gage.Name = "MaskSurfac4Gage"
        Me.MaskSurfac4Gage.Size = New System.Drawing.Size(104, 28)
        Me.MaskSurfac4Gage.TabIndex = 50
        Me.MaskSurfac4Gage.TabStop = False
        Me.MaskSurfac4Gage.Visible = False
        '
        'UDIControl
        '
        Me.Controls.Add(Me.MaskSurfac4Gage)
        Me.Controls.Add(Me.pictureCns80)
        Me.Controls.Add(Me.picturePPO2Violation)
        Me.Controls.Add(Me.pictureGaugeMode)
        Me.Controls.Add(Me.pictureDecoViolation)
        Me.Controls.Add(Me.pictureUDISimulation)
        Me.Controls.Add(Me.itsUdiControl_DeepStop)
        Me.Controls.Add(Me.itsUdiControl_SafetyStop)
        Me.Controls.Add(Me.PictureCeilUp)
        Me.Controls.Add(Me.PictureCeilDown)
        Me.Controls.Add(Me.DiveSpeed)
        Me.Controls.Add(Me.itsUdiControl_StartDive)
        Me.Controls.Add(Me.itsUdiControl_DecoDive)
        Me.Controls.Add(Me.itsUdiControl_NotDive)
        Me.Name = "UDIControl"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents itsUdiControl_NotDive As UDIControl_NotDive
    Public WithEvents itsUdiControl_StartDive As UDIControl_StartDive
    Public WithEvents itsUdiControl_DecoDive As UDIControl_DecoDive
    Public WithEvents PictureCeilUp As System.Windows.Forms.PictureBox
    Public WithEvents PictureCeilDown As System.Windows.Forms.PictureBox
    Private WithEvents DiveSpeed As System.Windows.Forms.PictureBox
    Friend WithEvents itsUdiControl_SafetyStop As DiveSimApp.UDIControl_Safetime
    Friend WithEvents itsUdiControl_DeepStop As DiveSimApp.UDIControl_Stoptime
    Friend WithEvents pictureDecoViolation As System.Windows.Forms.PictureBox
    Friend WithEvents picturePPO2Violation As System.Windows.Forms.PictureBox
    Friend WithEvents pictureGaugeMode As System.Windows.Forms.PictureBox
    Friend WithEvents pictureCns80 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureUDISimulation As System.Windows.Forms.PictureBox
    Friend WithEvents MaskSurfac4Gage As System.Windows.Forms.PictureBox

#End Region

End Class
