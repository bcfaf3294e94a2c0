<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Service_DiveParams
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tmrHide As System.Windows.Forms.Timer
    Friend WithEvents totaldecoLabel As System.Windows.Forms.Label
    Friend WithEvents cnsLabel As System.Windows.Forms.Label
    Friend WithEvents outLabel As System.Windows.Forms.Label
    Friend WithEvents rediveLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Service_DiveParams))
        Me.tmrHide = New System.Windows.Forms.Timer(Me.components)
        Me.totaldecoLabel = New System.Windows.Forms.Label
        Me.cnsLabel = New System.Windows.Forms.Label
        Me.outLabel = New System.Windows.Forms.Label
        Me.rediveLabel = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tmrHide
        '
        Me.tmrHide.Interval = 5000
        '
        'totaldecoLabel
        '
        Me.totaldecoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.totaldecoLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.totaldecoLabel.Location = New System.Drawing.Point(64, 24)
        Me.totaldecoLabel.Name = "totaldecoLabel"
        Me.totaldecoLabel.Size = New System.Drawing.Size(128, 23)
        Me.totaldecoLabel.TabIndex = 6
        Me.totaldecoLabel.Text = "0 - 700"
        '
        'cnsLabel
        '
        Me.cnsLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.cnsLabel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cnsLabel.Location = New System.Drawing.Point(56, 70)
        Me.cnsLabel.Name = "cnsLabel"
        Me.cnsLabel.Size = New System.Drawing.Size(120, 23)
        Me.cnsLabel.TabIndex = 7
        Me.cnsLabel.Text = "0 - 700"
        '
        'outLabel
        '
        Me.outLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.outLabel.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.outLabel.Location = New System.Drawing.Point(64, 104)
        Me.outLabel.Name = "outLabel"
        Me.outLabel.Size = New System.Drawing.Size(136, 23)
        Me.outLabel.TabIndex = 8
        '
        'rediveLabel
        '
        Me.rediveLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rediveLabel.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rediveLabel.Location = New System.Drawing.Point(120, 142)
        Me.rediveLabel.Name = "rediveLabel"
        Me.rediveLabel.Size = New System.Drawing.Size(112, 23)
        Me.rediveLabel.TabIndex = 9
        Me.rediveLabel.Text = "0 - 700"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(271, 174)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.btnOk.Location = New System.Drawing.Point(232, 144)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(32, 23)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "Ok"
        '
        'Service_DiveParams
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(271, 174)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.rediveLabel)
        Me.Controls.Add(Me.outLabel)
        Me.Controls.Add(Me.cnsLabel)
        Me.Controls.Add(Me.totaldecoLabel)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Service_DiveParams"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service_DiveParams"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
