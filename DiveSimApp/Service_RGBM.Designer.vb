<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Service_RGBM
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

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tmrHide As System.Windows.Forms.Timer
    Friend WithEvents pictureSaltWater As System.Windows.Forms.PictureBox
    Friend WithEvents altitudeLabel As System.Windows.Forms.Label
    Friend WithEvents eanLabel As System.Windows.Forms.Label
    Friend WithEvents modelLabel As System.Windows.Forms.Label
    Friend WithEvents depthLabel As System.Windows.Forms.Label
    Friend WithEvents deepstopLabel As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Service_RGBM))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tmrHide = New System.Windows.Forms.Timer(Me.components)
        Me.pictureSaltWater = New System.Windows.Forms.PictureBox
        Me.altitudeLabel = New System.Windows.Forms.Label
        Me.eanLabel = New System.Windows.Forms.Label
        Me.modelLabel = New System.Windows.Forms.Label
        Me.depthLabel = New System.Windows.Forms.Label
        Me.deepstopLabel = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(237, 231)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'tmrHide
        '
        Me.tmrHide.Interval = 5000
        '
        'pictureSaltWater
        '
        Me.pictureSaltWater.Image = CType(resources.GetObject("pictureSaltWater.Image"), System.Drawing.Image)
        Me.pictureSaltWater.Location = New System.Drawing.Point(8, 22)
        Me.pictureSaltWater.Name = "pictureSaltWater"
        Me.pictureSaltWater.Size = New System.Drawing.Size(126, 33)
        Me.pictureSaltWater.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureSaltWater.TabIndex = 1
        Me.pictureSaltWater.TabStop = False
        '
        'altitudeLabel
        '
        Me.altitudeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.altitudeLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.altitudeLabel.Location = New System.Drawing.Point(72, 64)
        Me.altitudeLabel.Name = "altitudeLabel"
        Me.altitudeLabel.Size = New System.Drawing.Size(152, 23)
        Me.altitudeLabel.TabIndex = 2
        Me.altitudeLabel.Text = "0 - 700"
        '
        'eanLabel
        '
        Me.eanLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.eanLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.eanLabel.Location = New System.Drawing.Point(48, 98)
        Me.eanLabel.Name = "eanLabel"
        Me.eanLabel.Size = New System.Drawing.Size(176, 23)
        Me.eanLabel.TabIndex = 3
        Me.eanLabel.Text = "0 - 700"
        '
        'modelLabel
        '
        Me.modelLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.modelLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.modelLabel.Location = New System.Drawing.Point(64, 136)
        Me.modelLabel.Name = "modelLabel"
        Me.modelLabel.Size = New System.Drawing.Size(160, 23)
        Me.modelLabel.TabIndex = 4
        Me.modelLabel.Text = "0 - 700"
        '
        'depthLabel
        '
        Me.depthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.depthLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.depthLabel.Location = New System.Drawing.Point(96, 168)
        Me.depthLabel.Name = "depthLabel"
        Me.depthLabel.Size = New System.Drawing.Size(136, 23)
        Me.depthLabel.TabIndex = 5
        Me.depthLabel.Text = "62m"
        '
        'deepstopLabel
        '
        Me.deepstopLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.deepstopLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.deepstopLabel.Location = New System.Drawing.Point(88, 200)
        Me.deepstopLabel.Name = "deepstopLabel"
        Me.deepstopLabel.Size = New System.Drawing.Size(136, 23)
        Me.deepstopLabel.TabIndex = 6
        Me.deepstopLabel.Text = "62m"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.btnOk.Location = New System.Drawing.Point(200, 200)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(32, 23)
        Me.btnOk.TabIndex = 12
        Me.btnOk.Text = "Ok"
        '
        'Service_RGBM
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(237, 231)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.deepstopLabel)
        Me.Controls.Add(Me.depthLabel)
        Me.Controls.Add(Me.modelLabel)
        Me.Controls.Add(Me.eanLabel)
        Me.Controls.Add(Me.altitudeLabel)
        Me.Controls.Add(Me.pictureSaltWater)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Service_RGBM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service_RGBM"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
