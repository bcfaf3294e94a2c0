<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDIControl_NotDive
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
    Public WithEvents Depth As System.Windows.Forms.Label
    Public WithEvents EAN As System.Windows.Forms.Label
    Public WithEvents NDL As System.Windows.Forms.Label
    Public WithEvents SIT As System.Windows.Forms.Label
    Public WithEvents PO2 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIControl_NotDive))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Depth = New System.Windows.Forms.Label()
        Me.EAN = New System.Windows.Forms.Label()
        Me.PO2 = New System.Windows.Forms.Label()
        Me.SIT = New System.Windows.Forms.Label()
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
        Me.Depth.Location = New System.Drawing.Point(56, 8)
        Me.Depth.Name = "Depth"
        Me.Depth.Size = New System.Drawing.Size(56, 24)
        Me.Depth.TabIndex = 1
        Me.Depth.Text = "0.0"
        '
        'EAN
        '
        Me.EAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.EAN.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EAN.Location = New System.Drawing.Point(56, 40)
        Me.EAN.Name = "EAN"
        Me.EAN.Size = New System.Drawing.Size(64, 24)
        Me.EAN.TabIndex = 1
        Me.EAN.Text = "21%"
        '
        'PO2
        '
        Me.PO2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.PO2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PO2.Location = New System.Drawing.Point(56, 80)
        Me.PO2.Name = "PO2"
        Me.PO2.Size = New System.Drawing.Size(56, 23)
        Me.PO2.TabIndex = 2
        '
        'SIT
        '
        Me.SIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.SIT.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SIT.Location = New System.Drawing.Point(168, 88)
        Me.SIT.Name = "SIT"
        Me.SIT.Size = New System.Drawing.Size(64, 24)
        Me.SIT.TabIndex = 1
        Me.SIT.Text = "01:34"
        '
        'UDIControl_NotDive
        '
        Me.Controls.Add(Me.SIT)
        Me.Controls.Add(Me.PO2)
        Me.Controls.Add(Me.EAN)
        Me.Controls.Add(Me.Depth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UDIControl_NotDive"
        Me.Size = New System.Drawing.Size(256, 123)
        Me.ResumeLayout(False)

    End Sub

End Class
