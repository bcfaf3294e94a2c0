<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDIControl_StartDive
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Depth As System.Windows.Forms.Label
    Public WithEvents DiveTime As System.Windows.Forms.Label
    Public WithEvents SurfTime As System.Windows.Forms.Label
    Public WithEvents NoDeco As System.Windows.Forms.Label
    Public WithEvents DMax As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl_StartDive))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Depth = New System.Windows.Forms.Label
        Me.DiveTime = New System.Windows.Forms.Label
        Me.SurfTime = New System.Windows.Forms.Label
        Me.NoDeco = New System.Windows.Forms.Label
        Me.DMax = New System.Windows.Forms.Label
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
        'Depth
        '
        Me.Depth.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Depth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Depth.Location = New System.Drawing.Point(56, 16)
        Me.Depth.Name = "Depth"
        Me.Depth.Size = New System.Drawing.Size(56, 24)
        Me.Depth.TabIndex = 2
        Me.Depth.Text = "0.0"
        '
        'DiveTime
        '
        Me.DiveTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.DiveTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiveTime.Location = New System.Drawing.Point(176, 8)
        Me.DiveTime.Name = "DiveTime"
        Me.DiveTime.Size = New System.Drawing.Size(32, 24)
        Me.DiveTime.TabIndex = 2
        Me.DiveTime.Text = "24"
        '
        'SurfTime
        '
        Me.SurfTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SurfTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SurfTime.Location = New System.Drawing.Point(176, 40)
        Me.SurfTime.Name = "SurfTime"
        Me.SurfTime.Size = New System.Drawing.Size(32, 24)
        Me.SurfTime.TabIndex = 3
        Me.SurfTime.Text = "24"
        '
        'NoDeco
        '
        Me.NoDeco.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.NoDeco.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoDeco.Location = New System.Drawing.Point(160, 77)
        Me.NoDeco.Name = "NoDeco"
        Me.NoDeco.Size = New System.Drawing.Size(40, 24)
        Me.NoDeco.TabIndex = 4
        Me.NoDeco.Text = "24"
        '
        'DMax
        '
        Me.DMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.DMax.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMax.Location = New System.Drawing.Point(56, 40)
        Me.DMax.Name = "DMax"
        Me.DMax.Size = New System.Drawing.Size(56, 24)
        Me.DMax.TabIndex = 5
        Me.DMax.Text = "21"
        '
        'UDIControl_StartDive
        '
        Me.Controls.Add(Me.DMax)
        Me.Controls.Add(Me.NoDeco)
        Me.Controls.Add(Me.SurfTime)
        Me.Controls.Add(Me.DiveTime)
        Me.Controls.Add(Me.Depth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UDIControl_StartDive"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

End Class
