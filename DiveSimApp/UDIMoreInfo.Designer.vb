<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDIMoreInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTimeToFly As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOtu As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCns As System.Windows.Forms.Label
    Friend WithEvents lblf0 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSIT As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotalSIT As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTitleBar As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDIMoreInfo))
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblTimeToFly = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblOtu = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCns = New System.Windows.Forms.Label
        Me.lblf0 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblSIT = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTotalSIT = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.PictureBox
        Me.PictureTitleBar = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(8, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 19)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Time To Fly (h:mm):"
        '
        'lblTimeToFly
        '
        Me.lblTimeToFly.AutoSize = True
        Me.lblTimeToFly.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeToFly.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblTimeToFly.Location = New System.Drawing.Point(160, 40)
        Me.lblTimeToFly.Name = "lblTimeToFly"
        Me.lblTimeToFly.Size = New System.Drawing.Size(29, 19)
        Me.lblTimeToFly.TabIndex = 2
        Me.lblTimeToFly.Text = "0:0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 19)
        Me.Label4.TabIndex = 3
        '
        'lblOtu
        '
        Me.lblOtu.AutoSize = True
        Me.lblOtu.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblOtu.Location = New System.Drawing.Point(160, 72)
        Me.lblOtu.Name = "lblOtu"
        Me.lblOtu.Size = New System.Drawing.Size(0, 19)
        Me.lblOtu.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(224, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 19)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "CNS:"
        '
        'lblCns
        '
        Me.lblCns.AutoSize = True
        Me.lblCns.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCns.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblCns.Location = New System.Drawing.Point(272, 40)
        Me.lblCns.Name = "lblCns"
        Me.lblCns.Size = New System.Drawing.Size(29, 19)
        Me.lblCns.TabIndex = 2
        Me.lblCns.Text = ".02"
        '
        'lblf0
        '
        Me.lblf0.AutoSize = True
        Me.lblf0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblf0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblf0.Location = New System.Drawing.Point(272, 72)
        Me.lblf0.Name = "lblf0"
        Me.lblf0.Size = New System.Drawing.Size(38, 19)
        Me.lblf0.TabIndex = 2
        Me.lblf0.Text = "1.00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(224, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 19)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "f0:"
        '
        'lblSIT
        '
        Me.lblSIT.AutoSize = True
        Me.lblSIT.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblSIT.Location = New System.Drawing.Point(472, 72)
        Me.lblSIT.Name = "lblSIT"
        Me.lblSIT.Size = New System.Drawing.Size(29, 19)
        Me.lblSIT.TabIndex = 2
        Me.lblSIT.Text = "4.5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(344, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Total SIT (min):"
        '
        'lblTotalSIT
        '
        Me.lblTotalSIT.AutoSize = True
        Me.lblTotalSIT.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSIT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblTotalSIT.Location = New System.Drawing.Point(472, 40)
        Me.lblTotalSIT.Name = "lblTotalSIT"
        Me.lblTotalSIT.Size = New System.Drawing.Size(14, 19)
        Me.lblTotalSIT.TabIndex = 2
        Me.lblTotalSIT.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(344, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 19)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "SIT (min):"
        '
        'btnClose
        '
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(536, 56)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 32)
        Me.btnClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnClose.TabIndex = 4
        Me.btnClose.TabStop = False
        '
        'PictureTitleBar
        '
        Me.PictureTitleBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureTitleBar.Image = CType(resources.GetObject("PictureTitleBar.Image"), System.Drawing.Image)
        Me.PictureTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.PictureTitleBar.Name = "PictureTitleBar"
        Me.PictureTitleBar.Size = New System.Drawing.Size(600, 21)
        Me.PictureTitleBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureTitleBar.TabIndex = 5
        Me.PictureTitleBar.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(0, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(600, 80)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'UDIMoreInfo
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(600, 96)
        Me.Controls.Add(Me.PictureTitleBar)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTimeToFly)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblOtu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblCns)
        Me.Controls.Add(Me.lblf0)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblSIT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTotalSIT)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "UDIMoreInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMoreInfo"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
