<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDIControl_Safetime
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents DMax As System.Windows.Forms.Label
    Public WithEvents SurfTime As System.Windows.Forms.Label
    Public WithEvents DiveTime As System.Windows.Forms.Label
    Public WithEvents Depth As System.Windows.Forms.Label
    Public WithEvents SafeTime As System.Windows.Forms.Label
    Public WithEvents SafeDepth As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl_Safetime))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DMax = New System.Windows.Forms.Label()
        Me.SafeTime = New System.Windows.Forms.Label()
        Me.SurfTime = New System.Windows.Forms.Label()
        Me.DiveTime = New System.Windows.Forms.Label()
        Me.Depth = New System.Windows.Forms.Label()
        Me.SafeDepth = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 123)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'DMax
        '
        Me.DMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.DMax.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMax.Location = New System.Drawing.Point(56, 40)
        Me.DMax.Name = "DMax"
        Me.DMax.Size = New System.Drawing.Size(56, 24)
        Me.DMax.TabIndex = 10
        Me.DMax.Text = "21"
        '
        'SafeTime
        '
        Me.SafeTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SafeTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SafeTime.Location = New System.Drawing.Point(160, 77)
        Me.SafeTime.Name = "SafeTime"
        Me.SafeTime.Size = New System.Drawing.Size(56, 24)
        Me.SafeTime.TabIndex = 9
        Me.SafeTime.Text = "24"
        '
        'SurfTime
        '
        Me.SurfTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SurfTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SurfTime.Location = New System.Drawing.Point(176, 40)
        Me.SurfTime.Name = "SurfTime"
        Me.SurfTime.Size = New System.Drawing.Size(40, 24)
        Me.SurfTime.TabIndex = 8
        Me.SurfTime.Text = "24"
        '
        'DiveTime
        '
        Me.DiveTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.DiveTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiveTime.Location = New System.Drawing.Point(176, 8)
        Me.DiveTime.Name = "DiveTime"
        Me.DiveTime.Size = New System.Drawing.Size(48, 24)
        Me.DiveTime.TabIndex = 6
        Me.DiveTime.Text = "24"
        '
        'Depth
        '
        Me.Depth.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Depth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Depth.Location = New System.Drawing.Point(56, 16)
        Me.Depth.Name = "Depth"
        Me.Depth.Size = New System.Drawing.Size(56, 24)
        Me.Depth.TabIndex = 7
        Me.Depth.Text = "0.0"
        '
        'SafeDepth
        '
        Me.SafeDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SafeDepth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SafeDepth.Location = New System.Drawing.Point(56, 80)
        Me.SafeDepth.Name = "SafeDepth"
        Me.SafeDepth.Size = New System.Drawing.Size(48, 24)
        Me.SafeDepth.TabIndex = 11
        Me.SafeDepth.Text = "24"
        '
        'UDIControl_Safetime
        '
        Me.Controls.Add(Me.SafeDepth)
        Me.Controls.Add(Me.DMax)
        Me.Controls.Add(Me.SafeTime)
        Me.Controls.Add(Me.SurfTime)
        Me.Controls.Add(Me.DiveTime)
        Me.Controls.Add(Me.Depth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UDIControl_Safetime"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

End Class
