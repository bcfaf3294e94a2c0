<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDIControl_Stoptime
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
    Public WithEvents DiveTime As System.Windows.Forms.Label
    Public WithEvents Depth As System.Windows.Forms.Label
    Public WithEvents SurfTime As System.Windows.Forms.Label
    Public WithEvents StopTime As System.Windows.Forms.Label
    Public WithEvents StopDepth As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl_Stoptime))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DMax = New System.Windows.Forms.Label()
        Me.SurfTime = New System.Windows.Forms.Label()
        Me.StopTime = New System.Windows.Forms.Label()
        Me.DiveTime = New System.Windows.Forms.Label()
        Me.Depth = New System.Windows.Forms.Label()
        Me.StopDepth = New System.Windows.Forms.Label()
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
        Me.DMax.TabIndex = 15
        Me.DMax.Text = "21"
        '
        'SurfTime
        '
        Me.SurfTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SurfTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SurfTime.Location = New System.Drawing.Point(176, 40)
        Me.SurfTime.Name = "SurfTime"
        Me.SurfTime.Size = New System.Drawing.Size(40, 24)
        Me.SurfTime.TabIndex = 14
        Me.SurfTime.Text = "24"
        '
        'StopTime
        '
        Me.StopTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.StopTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopTime.Location = New System.Drawing.Point(160, 77)
        Me.StopTime.Name = "StopTime"
        Me.StopTime.Size = New System.Drawing.Size(56, 24)
        Me.StopTime.TabIndex = 13
        Me.StopTime.Text = "24"
        '
        'DiveTime
        '
        Me.DiveTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.DiveTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiveTime.Location = New System.Drawing.Point(176, 8)
        Me.DiveTime.Name = "DiveTime"
        Me.DiveTime.Size = New System.Drawing.Size(32, 24)
        Me.DiveTime.TabIndex = 11
        Me.DiveTime.Text = "24"
        '
        'Depth
        '
        Me.Depth.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Depth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Depth.Location = New System.Drawing.Point(56, 16)
        Me.Depth.Name = "Depth"
        Me.Depth.Size = New System.Drawing.Size(56, 24)
        Me.Depth.TabIndex = 12
        Me.Depth.Text = "0.0"
        '
        'StopDepth
        '
        Me.StopDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.StopDepth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopDepth.Location = New System.Drawing.Point(56, 80)
        Me.StopDepth.Name = "StopDepth"
        Me.StopDepth.Size = New System.Drawing.Size(48, 24)
        Me.StopDepth.TabIndex = 16
        Me.StopDepth.Text = "24"
        '
        'UDIControl_Stoptime
        '
        Me.Controls.Add(Me.StopDepth)
        Me.Controls.Add(Me.DMax)
        Me.Controls.Add(Me.SurfTime)
        Me.Controls.Add(Me.StopTime)
        Me.Controls.Add(Me.DiveTime)
        Me.Controls.Add(Me.Depth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UDIControl_Stoptime"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

End Class
