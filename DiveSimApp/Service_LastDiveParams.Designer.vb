<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Service_LastDiveParams
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tmrHide As System.Windows.Forms.Timer
    Friend WithEvents sitLabel As System.Windows.Forms.Label
    Friend WithEvents tdiveLabel As System.Windows.Forms.Label
    Friend WithEvents flyLabel As System.Windows.Forms.Label
    Friend WithEvents dmaxLabel As System.Windows.Forms.Label
    Friend WithEvents diveLabel As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Service_LastDiveParams))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tmrHide = New System.Windows.Forms.Timer(Me.components)
        Me.sitLabel = New System.Windows.Forms.Label
        Me.tdiveLabel = New System.Windows.Forms.Label
        Me.flyLabel = New System.Windows.Forms.Label
        Me.dmaxLabel = New System.Windows.Forms.Label
        Me.diveLabel = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(237, 136)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'tmrHide
        '
        Me.tmrHide.Interval = 5000
        '
        'sitLabel
        '
        Me.sitLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.sitLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.sitLabel.Location = New System.Drawing.Point(40, 28)
        Me.sitLabel.Name = "sitLabel"
        Me.sitLabel.Size = New System.Drawing.Size(88, 23)
        Me.sitLabel.TabIndex = 3
        Me.sitLabel.Text = "0 - 700"
        '
        'tdiveLabel
        '
        Me.tdiveLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tdiveLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tdiveLabel.Location = New System.Drawing.Point(176, 28)
        Me.tdiveLabel.Name = "tdiveLabel"
        Me.tdiveLabel.Size = New System.Drawing.Size(40, 23)
        Me.tdiveLabel.TabIndex = 4
        Me.tdiveLabel.Text = "2"
        '
        'flyLabel
        '
        Me.flyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.flyLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.flyLabel.Location = New System.Drawing.Point(40, 62)
        Me.flyLabel.Name = "flyLabel"
        Me.flyLabel.Size = New System.Drawing.Size(80, 23)
        Me.flyLabel.TabIndex = 5
        Me.flyLabel.Text = "0 - 700"
        '
        'dmaxLabel
        '
        Me.dmaxLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.dmaxLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dmaxLabel.Location = New System.Drawing.Point(176, 62)
        Me.dmaxLabel.Name = "dmaxLabel"
        Me.dmaxLabel.Size = New System.Drawing.Size(40, 23)
        Me.dmaxLabel.TabIndex = 6
        Me.dmaxLabel.Text = "1"
        '
        'diveLabel
        '
        Me.diveLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.diveLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.diveLabel.Location = New System.Drawing.Point(88, 96)
        Me.diveLabel.Name = "diveLabel"
        Me.diveLabel.Size = New System.Drawing.Size(120, 23)
        Me.diveLabel.TabIndex = 7
        Me.diveLabel.Text = "0 - 700"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.btnOk.Location = New System.Drawing.Point(200, 104)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(32, 23)
        Me.btnOk.TabIndex = 12
        Me.btnOk.Text = "Ok"
        '
        'Service_LastDiveParams
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(237, 136)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.diveLabel)
        Me.Controls.Add(Me.dmaxLabel)
        Me.Controls.Add(Me.flyLabel)
        Me.Controls.Add(Me.tdiveLabel)
        Me.Controls.Add(Me.sitLabel)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Service_LastDiveParams"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service_LastDiveParams"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
