Option Strict Off
Option Explicit On 
Partial Class UDIControl_DecoDive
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl_DecoDive))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Depth = New System.Windows.Forms.Label
        Me.DMax = New System.Windows.Forms.Label
        Me.SurfTime = New System.Windows.Forms.Label
        Me.DiveTime = New System.Windows.Forms.Label
        Me.DecoTime = New System.Windows.Forms.Label
        Me.Ceil = New System.Windows.Forms.Label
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
        Me.Depth.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.Depth.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Depth.Location = New System.Drawing.Point(56, 16)
        Me.Depth.Name = "Depth"
        Me.Depth.Size = New System.Drawing.Size(56, 24)
        Me.Depth.TabIndex = 43
        Me.Depth.Text = "0.0"
        '
        'DMax
        '
        Me.DMax.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.DMax.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMax.Location = New System.Drawing.Point(56, 40)
        Me.DMax.Name = "DMax"
        Me.DMax.Size = New System.Drawing.Size(56, 24)
        Me.DMax.TabIndex = 44
        Me.DMax.Text = "42"
        '
        'SurfTime
        '
        Me.SurfTime.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.SurfTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SurfTime.Location = New System.Drawing.Point(176, 40)
        Me.SurfTime.Name = "SurfTime"
        Me.SurfTime.Size = New System.Drawing.Size(32, 24)
        Me.SurfTime.TabIndex = 46
        Me.SurfTime.Text = "24"
        '
        'DiveTime
        '
        Me.DiveTime.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.DiveTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiveTime.Location = New System.Drawing.Point(176, 11)
        Me.DiveTime.Name = "DiveTime"
        Me.DiveTime.Size = New System.Drawing.Size(32, 24)
        Me.DiveTime.TabIndex = 45
        Me.DiveTime.Text = "24"
        '
        'DecoTime
        '
        Me.DecoTime.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.DecoTime.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecoTime.Location = New System.Drawing.Point(160, 78)
        Me.DecoTime.Name = "DecoTime"
        Me.DecoTime.Size = New System.Drawing.Size(40, 24)
        Me.DecoTime.TabIndex = 47
        Me.DecoTime.Text = "24"
        '
        'Ceil
        '
        Me.Ceil.BackColor = System.Drawing.Color.FromArgb(CType(206, Byte), CType(243, Byte), CType(206, Byte))
        Me.Ceil.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ceil.Location = New System.Drawing.Point(56, 78)
        Me.Ceil.Name = "Ceil"
        Me.Ceil.Size = New System.Drawing.Size(40, 24)
        Me.Ceil.TabIndex = 48
        Me.Ceil.Text = "24"
        '
        'UDIControl_DecoDive
        '
        Me.Controls.Add(Me.Ceil)
        Me.Controls.Add(Me.DecoTime)
        Me.Controls.Add(Me.SurfTime)
        Me.Controls.Add(Me.DiveTime)
        Me.Controls.Add(Me.DMax)
        Me.Controls.Add(Me.Depth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UDIControl_DecoDive"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Depth As System.Windows.Forms.Label
    Public WithEvents DMax As System.Windows.Forms.Label
    Public WithEvents SurfTime As System.Windows.Forms.Label
    Public WithEvents DiveTime As System.Windows.Forms.Label
    Public WithEvents DecoTime As System.Windows.Forms.Label
    Public WithEvents Ceil As System.Windows.Forms.Label
End Class
